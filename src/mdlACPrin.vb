' Prepares data for printing benefit forms and labels through a template Access database, and
' switches the Windows default printer around each print run. OpenDataBase uses the MDB in the
' custom folder when a .org template exists there, otherwise the MDB beside the executable. It
' keeps the connection in the shared gConElect, which CloseDataBase and isDatabaseOpened also
' read. PrintSendLabel rebuilds the MDB from its .org copy, writes a settings row and one
' application-form row, then opens the MDB so it can print. PrintLabel makes the label printer the
' default, writes the settings, runs the MDB and then restores the earlier default, while the
' barcode helpers turn a postcode and address into printable postal barcode characters.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Module mdlACPrin

    ''' <summary>
    ''' Base name of the template database; the path-building code below writes the same name out
    ''' literally and does not use this constant.
    ''' </summary>
    Public Const MyMDB As String = "給付金印刷" '雛形MDB名

    '<雛形ドキュメント定数>
    '各種帳票の定数定義
    Public Const c決定通知 As String = "交付決定通知書"
    ''' <summary>
    ''' Holds the same template name as c決定通知, so both constants select the same document.
    ''' </summary>
    Public Const c決定通知明細 As String = "交付決定通知書"
    Public Const c決定通知明細子育 As String = "交付決定通知書_明細子育"
    Public Const c不支給通知明細 As String = "不支給通知書_明細"
    Public Const c不支給通知明細子育 As String = "不支給通知書_明細子育"
    Public Const c予定通知 As String = "交付予定通知書"
    Public Const c支給通知 As String = "支給通知書"
    Public Const c申請 As String = "申請書"
    Public Const c申請個人 As String = "申請書_個人"
    Public Const c申請世帯 As String = "申請書_世帯"
    Public Const c申請子育 As String = "申請書_子育"
    Public Const c申請世帯PDF As String = "申請書_世帯PDF"
    Public Const c不備通知 As String = "不備通知書"
    Public Const c勧奨通知 As String = "申請勧奨通知書"

    Public Const cラベル宛名 As String = "atena_sheet_s"    '宛名ラベル
    Public Const cラベル申請 As String = "rpt_label70" '突合せラベル
    Public Const c返金依頼 As String = "返金依頼書"
    Public Const c返金受領 As String = "返金受領書"
    Public Const c組戻通知 As String = "組戻し通知書"
    Public Const c確認書 As String = "確認書"
    '</雛形ドキュメント定数>

    Public gConElect As ADODB.Connection

    ''' <summary>
    ''' Parts of the Jet 4.0 OLE DB connection string; OpenDataBase joins them in this order, with
    ''' the database path placed after Data Source.
    ''' </summary>
    Public Const cProvMdb As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
    Public Const cProvUser As String = ";User ID="
    Public Const cProvPass As String = ";Password="
    Public Const cProvEnd As String = ";"

    'Recordset
    Public MytblADO(5) As ADODB.Recordset
    ''' <summary>
    ''' Dynamic array of benefit records; it has no bounds until it is ReDim'ed, so it cannot be
    ''' indexed before then.
    ''' </summary>
    Public pKyuufuData() As pKYUUFU_DATA

    '印刷用フォント
    'グローバル
    Public mFontName As String = ""

    '======================================================================
    '給付金配列情報
    '======================================================================
    Public Structure pKYUUFU_DATA
        '給付金配列情報
        Dim 種別コード As Integer
        Dim 国籍区分 As Integer
        ''' <summary>
        ''' Codes, numbers and amounts are numeric while all dates are kept as strings, so any date
        ''' formatting happens where a record is filled or printed.
        ''' </summary>
        Dim 世帯コード As Long
        Dim 代表者番号 As Long
        Dim 支給番号 As Long
        Dim 給付額計 As Long
        Dim 振込み日 As String
        Dim 振込予定日 As String
        Dim 審査日 As String
        Dim 支給方法区分 As Integer
        Dim 金融機関名 As String
        Dim 支店名 As String
        Dim 口座種類コード As Integer
        Dim 口座番号 As String
        Dim 口座名義人カナ As String
        Dim 氏名 As String
        Dim 生年月日 As String
        Dim 続柄コード As String
        Dim 続柄名 As String
        Dim 郵便番号 As String
        Dim 住所１ As String
        Dim 住所２ As String
        '法改正による追加
        Dim 給付額区分 As Integer       '0:全員に定額給付金と子ども加算を給付 1:年間所得による判定により1/2給付(定額部分のみ)
        Dim 辞退フラグ As Integer
    End Structure

    'SQL文字列リテラル用に単一引用符をエスケープする
    Private Function EscapeSql(ByVal value As String) As String
        ' Doubling each single quote lets a value sit inside the '...' literals of the Jet SQL
        ' built below; for example ab'c becomes ab''c.
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Tries WMI first. It returns True at once if the requested printer is already the default;
    ''' otherwise it finds the Win32_Printer whose Name matches exactly and calls that printer's
    ''' SetDefaultPrinter method. The result is False when the method returns a nonzero code, and
    ''' also when no printer matches, because the function value is then never assigned.
    ''' </summary>
    Public Function SetDefaultPrinter(ByVal printerName As String) As Boolean
        Dim MyPD As System.Drawing.Printing.PrintDocument
        'すでに指定されたプリンタがデフォルトになっているか調べる
        MyPD = New System.Drawing.Printing.PrintDocument()
        Dim s As String = MyPD.PrinterSettings.PrinterName
        If s = printerName Then
            MyPD.Dispose()
            Return True
        End If

        ' The query lists every installed printer; the loop below stops at the first exact name
        ' match.
        Dim objMOS As System.Management.ManagementObjectSearcher = _
        New System.Management.ManagementObjectSearcher( _
            "Select * from Win32_Printer")
        Dim objMOC As System.Management.ManagementObjectCollection = objMOS.Get()
        Dim objMO As System.Management.ManagementObject

        For Each objMO In objMOC
            If CStr(objMO("Name")) = printerName Then
                Dim outParams As System.Management.ManagementBaseObject = _
                   objMO.InvokeMethod("SetDefaultPrinter", Nothing, Nothing)
                ' The WMI method returns 0 on success; any other code is treated as a failure.
                Dim ret As Long = Convert.ToInt64(outParams("returnValue"))
                If ret <> 0 Then
                    'エラー
                    SetDefaultPrinter = False
                    Exit For
                End If
                SetDefaultPrinter = True
                Exit For
            End If
        Next
        objMOS.Dispose()

    End Function

    ''' <summary>
    ''' Alternative route to the same goal, using a WScript.Network object created by reflection. It
    ''' then re-reads PrinterSettings.PrinterName to report whether the default really changed.
    ''' </summary>
    Public Function SetDefaultPrinter2(ByVal printerName As String) As Boolean
        Dim MyPD As System.Drawing.Printing.PrintDocument
        'すでに指定されたプリンタがデフォルトになっているか調べる
        MyPD = New System.Drawing.Printing.PrintDocument()
        Dim s As String = MyPD.PrinterSettings.PrinterName
        If s = printerName Then
            MyPD.Dispose()
            Return True
        End If

        ' This check runs after the equality test, so a blank or whitespace-only name returns True
        ' without touching any printer.
        If Trim(printerName) = "" Then
            MyPD.Dispose()
            Return True
        End If

        'WScript.Networkオブジェクトを作成する
        ' Mono activates no COM class (GetTypeFromProgID throws); the stand-in class's full name is the ProgID.
        Dim t As Type = Type.GetType("WScript.Network, WScript")
        ' Type.GetType returns Nothing when the type cannot be loaded, and CreateInstance then
        ' throws; nothing here catches it, so the exception reaches the caller.
        Dim network As Object = Activator.CreateInstance(t)

        'デフォルトプリンタの変更
        t.InvokeMember("SetDefaultPrinter", _
            System.Reflection.BindingFlags.InvokeMethod, _
            Nothing, network, New Object() {printerName})

        '変更されたか確認する
        s = MyPD.PrinterSettings.PrinterName
        ' The check reuses the PrintDocument created before the change was made.
        If s = printerName Then
            SetDefaultPrinter2 = True
        Else
            SetDefaultPrinter2 = False
        End If
        MyPD.Dispose()
    End Function

    ''' <summary>
    ''' Opens the shared gConElect on the working copy of the MDB and returns True. On failure it
    ''' shows an error, clears gConElect and returns False. Each call creates a new Connection and
    ''' overwrites gConElect, so callers pair it with CloseDataBase.
    ''' </summary>
    Public Function OpenDataBase() As Boolean
        Dim strCon As String
        Dim strDbFilename As String
        Dim OrgFile As String
        '初期化
        strCon = ""
        strDbFilename = ""
        OrgFile = ""

        ' Dir returns an empty string when the file is absent; if the .org file exists in the
        ' custom folder, the whole database is taken from that folder.
        OrgFile = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If OrgFile <> "" Then
            strDbFilename = My.Application.Info.DirectoryPath & "\custom\給付金印刷.mdb"
        Else
            strDbFilename = My.Application.Info.DirectoryPath & "\給付金印刷.mdb"
        End If

        '接続文字列の作成
        strCon = cProvMdb & strDbFilename
        strCon = strCon & cProvUser
        strCon = strCon & cProvPass
        strCon = strCon & cProvEnd

        'データーベースのオープン処理

        Try
            gConElect = New ADODB.Connection
            gConElect.Open(strCon)

            OpenDataBase = True
        Catch e As Exception
            メッセージ表示_エラー(e.Message, "データベース")
            gConElect = Nothing
            OpenDataBase = False
        End Try

    End Function

    ''' <summary>
    ''' Closes the connection only when isDatabaseOpened reports an object, then always drops the
    ''' reference so that the next OpenDataBase starts fresh.
    ''' </summary>
    Public Sub CloseDataBase()

        Dim bActive As Boolean

        'データベースはオープン?
        bActive = isDatabaseOpened()

        If True = bActive Then
            gConElect.Close()
        End If

        '入力された DB のオブジェクト変数解放
        gConElect = Nothing

    End Sub

    '---------------------------------------------------------
    '関数名    ：isDatabaseOpened
    '機能      ：データベースのオープンチェック
    '返り値    ：オープンならばTrue
    '---------------------------------------------------------
    Public Function isDatabaseOpened() As Boolean
        ' Checks only whether gConElect holds an object, not the connection's State; a connection
        ' that was closed but never set to Nothing still counts as open.
        Dim bActive As Boolean

        bActive = False

        'データベース接続済みかチェック
        bActive = gConElect Is Nothing
        bActive = Not bActive

        isDatabaseOpened = bActive
    End Function

    ''' <summary>
    ''' Starts pApp with Process.Start; for a file path such as an .mdb, this opens the file with
    ''' the program associated with its extension. The call then blocks until that process exits and
    ''' returns True. On any exception it returns False and shows the message, except for the
    ''' specific command-send error text, which is passed over silently.
    ''' </summary>
    Public Function ExecProc(ByVal pApp As String, ByVal pTitle As String) As Boolean
        Try
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(pApp)
            ' Because of this wait, callers do not restore the printer or continue until the MDB
            ' application has been closed.
            p.WaitForExit()                          ' 実行し終わるのを待つ
            p.Close()                                ' プロセスを閉じる
        Catch ex As Exception
            If ex.Message = "アプリケーションにコマンドを送信するときに、エラーが発生しました。" Then
            Else
                メッセージ表示_エラー(ex.Message, pTitle)
            End If
            ExecProc = False
            Exit Function
        End Try
        Return True
    End Function

    '印刷情報書込み(MDB ACCESS)
    Public Function SetPrintSetting(ByVal pFlg As String, ByVal pPrint As String, ByVal pTitle As String) As Boolean
        ' Opens its own connection and closes it before returning, on the success path and on the
        ' error path alike.
        If OpenDataBase() = False Then
            Return False
        End If
        Dim strSQL As String
        strSQL = ""
        ' The UPDATE has no WHERE clause, so Set1 and Set2 are overwritten on every row of 設定.
        strSQL = strSQL & "UPDATE 設定 SET "
        strSQL = strSQL & " Set1 = '" & EscapeSql(pFlg) & "'"
        strSQL = strSQL & ",Set2 = '" & EscapeSql(pPrint) & "'"

        ' Error trapping covers only the Execute call; a failure jumps to the label, which shows
        ' the error text for Err.Number and closes the database.
        On Error GoTo Err_SetPrintSetting

        gConElect.Execute(strSQL & ";")

        On Error GoTo 0
        CloseDataBase()
        On Error GoTo 0
        ' Returning here keeps the success path from falling through into the error block below.
        Return True
Err_SetPrintSetting:

        メッセージ表示_エラー("印刷情報設定時(MDB)にエラーが発生しました" & vbCrLf & ErrorToString(Err.Number), pTitle)
        CloseDataBase()

        On Error GoTo 0
        Return False
    End Function

    ''' <summary>
    ''' Prints through the MDB on the label printer. It remembers the current default printer, makes
    ''' LabelPrinterName the default (WMI first, WScript as the second try), and writes dPMode and
    ''' pRpt into 設定. It then runs pMDB &amp; ".mdb", waits for it to close and restores the
    ''' remembered printer. None of the helper results are checked, so the MDB is launched even if
    ''' writing the settings failed.
    ''' </summary>
    Public Sub PrintLabel(ByVal dPMode As String, ByVal pMDB As String, ByVal pRpt As String, ByVal pTitle As String)
        Dim Dflg As Boolean
        Dim strPrinterName As String = String.Empty
        Dim objPrintDocument As System.Drawing.Printing.PrintDocument = Nothing

        ' An exception while reading the default printer is swallowed and leaves strPrinterName
        ' empty; in that case the restore step at the end is skipped.
        Try
            objPrintDocument = New System.Drawing.Printing.PrintDocument
            strPrinterName = objPrintDocument.PrinterSettings.PrinterName
        Catch ex As Exception
        Finally
            If Not objPrintDocument Is Nothing Then
                objPrintDocument.Dispose()
                objPrintDocument = Nothing
            End If
        End Try

        Dflg = SetDefaultPrinter(LabelPrinterName)

        If Dflg = False Then
            SetDefaultPrinter2(LabelPrinterName)
        End If

        ' Waits 100 ms and processes pending window messages after the default printer changes,
        ' before the settings are written and the MDB is launched.
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

        SetPrintSetting(dPMode, pRpt, pTitle)

        ExecProc(pMDB & ".mdb", pTitle)

        ' s always ends up equal to strPrinterName, so the restore targets the printer that was
        ' the default before this call.
        Dim s As String = ""
        If s.Length < 1 Then s = strPrinterName

        If s <> strPrinterName Then
            s = strPrinterName
        End If

        If s.Length > 0 Then
            Dflg = SetDefaultPrinter(s)
            If Dflg = False Then
                SetDefaultPrinter2(s)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds a fresh working copy of the MDB from its .org template, writes a settings row and one
    ''' 申請書 row from PrintData, then opens the MDB to print the application-form label. PrintData is
    ''' read at indexes 0 to 6. Index 0 fills both バーコード and 照会番号, 4 fills the postcode, 5 and 6 the
    ''' address, 2 the addressee name, 1 the name and 3 the birth date.
    ''' </summary>
    Public Function PrintSendLabel(ByVal PrintData() As String, _
                                       ByVal pFlg As String, _
                                       ByVal pPrint As String) As Boolean
        Dim strObj As String = ""
        Dim strSQL As String
        Dim OrgFile As String
        strSQL = ""
        OrgFile = ""
        OrgFile = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If OrgFile <> "" Then
            strObj = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            strObj = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If

        ' Deleting and recopying the file means each run starts from the template copy, so rows
        ' written by earlier runs do not carry over.
        If Dir(strObj & ".mdb") <> "" Then
            Kill(strObj & ".mdb")
        End If
        FileCopy(strObj & ".org", strObj & ".mdb")

        If OpenDataBase() = False Then
            Return False
        End If

        strSQL = ""
        ' Set3 is written as a single space.
        strSQL = strSQL & "INSERT INTO 設定 (Set1,Set2,Set3)"
        strSQL = strSQL & " VALUES ( '" & EscapeSql(pFlg) & "','" & EscapeSql(pPrint) & "',' ')"
        gConElect.BeginTrans()
        On Error GoTo Err_PrintSendLabel
        gConElect.Execute(strSQL & ";")
        gConElect.CommitTrans()
        On Error GoTo 0


        ' A second transaction covers the 申請書 insert; if it fails, the error handler rolls back
        ' whichever transaction is still open.
        gConElect.BeginTrans()
        strSQL = ""
        strSQL = strSQL & "INSERT INTO 申請書 "
        strSQL = strSQL & " (バーコード,照会番号,"
        strSQL = strSQL & "郵便番号,住所1,住所2,住所3,住所4,"
        strSQL = strSQL & "送付氏名1,送付氏名2,送付氏名3,氏名1,生年月日1,"
        strSQL = strSQL & "給付金タイトル)"
        strSQL = strSQL & " VALUES ( '" & EscapeSql(PrintData(0))
        strSQL = strSQL & "','" & EscapeSql(PrintData(0))
        strSQL = strSQL & "','" & EscapeSql(PrintData(4))
        ' When PrintData(6) is blank, PrintData(5) is cut into 20-character pieces across 住所1 to
        ' 住所4, and 住所4 takes everything past character 60. For example, a 45-character address
        ' gives 住所1 = chars 0–19, 住所2 = 20–39, 住所3 = 40–44 and an empty 住所4.
        If PrintData(6).Trim() = String.Empty Then

            If Len(PrintData(5)) > 60 Then
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(0, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(20, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(40, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(60))
            ElseIf Len(PrintData(5)) > 40 Then
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(0, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(20, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(40))
                strSQL = strSQL & "','"
            ElseIf Len(PrintData(5)) > 20 Then
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(0, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(20))
                strSQL = strSQL & "','"
                strSQL = strSQL & "','"
            Else
                strSQL = strSQL & "','" & EscapeSql(PrintData(5))
                strSQL = strSQL & "','"
                strSQL = strSQL & "','"
                strSQL = strSQL & "','"
            End If
        Else

            ' With a second address line, PrintData(5) fills 住所1 and 住所2, and PrintData(6) fills
            ' 住所3 and 住所4. Each is split after 20 characters, and the remainder goes whole into
            ' the second column.
            If Len(PrintData(5)) > 20 Then
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(0, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(5).Substring(20))
            Else
                strSQL = strSQL & "','" & EscapeSql(PrintData(5))
                strSQL = strSQL & "','"
            End If

            If Len(PrintData(6)) > 20 Then
                strSQL = strSQL & "','" & EscapeSql(PrintData(6).Substring(0, 20))
                strSQL = strSQL & "','" & EscapeSql(PrintData(6).Substring(20))
            Else
                strSQL = strSQL & "','" & EscapeSql(PrintData(6))
                strSQL = strSQL & "','"
            End If

        End If
        ' The addressee name is spread over 送付氏名1 to 送付氏名3 in 20-character pieces; anything beyond
        ' 40 characters stays together in 送付氏名3.
        If Len(PrintData(2)) > 40 Then
            strSQL = strSQL & "','" & EscapeSql(PrintData(2).Substring(0, 20))
            strSQL = strSQL & "','" & EscapeSql(PrintData(2).Substring(20, 20))
            strSQL = strSQL & "','" & EscapeSql(PrintData(2).Substring(40))
        ElseIf Len(PrintData(2)) > 20 Then
            strSQL = strSQL & "','" & EscapeSql(PrintData(2).Substring(0, 20))
            strSQL = strSQL & "','" & EscapeSql(PrintData(2).Substring(20))
            strSQL = strSQL & "','"
        Else
            strSQL = strSQL & "','" & EscapeSql(PrintData(2))
            strSQL = strSQL & "','"
            strSQL = strSQL & "','"
        End If
        strSQL = strSQL & "','" & EscapeSql(PrintData(1))
        strSQL = strSQL & "','" & EscapeSql(PrintData(3))
        ' gSystemMode selects the benefit title stored with the row: 0 gives 臨時福祉給付金 and 1 gives
        ' 子育て臨時福祉給付金.
        If gSystemMode = 0 Then
            strSQL = strSQL & "','臨時福祉給付金"
        ElseIf gSystemMode = 1 Then
            strSQL = strSQL & "','子育て臨時福祉給付金"
        End If
        strSQL = strSQL & "' )"

        On Error GoTo Err_PrintSendLabel
        gConElect.Execute(strSQL & ";")
        gConElect.CommitTrans()
        ' The connection is closed before the associated application opens the same MDB file.
        CloseDataBase()

        ' The ExecProc result is not checked; once the rows are committed the function returns
        ' True.
        ExecProc(strObj & ".mdb", "申請書ラベル印刷")


        On Error GoTo 0
        Return True
' Reached from either insert; shows the error text, rolls back the pending transaction and closes
' the database.
Err_PrintSendLabel:
        メッセージ表示_エラー("印刷情報書込時(MDB)にエラーが発生しました" & vbCrLf & ErrorToString(Err.Number), "申請書ラベル印刷")
        gConElect.RollbackTrans()
        CloseDataBase()
        On Error GoTo 0
        Return False
    End Function


    ''' <summary>
    ''' Converts the kanji numeral just before the first 丁目 into digits. For example, 本町三丁目5 splits
    ''' into 本町三 and 丁目5, 三 becomes 3, and the result is 本町3丁目5. Only one character is converted, so
    ''' 十 becomes 10 but 十二丁目 gives 十2丁目, and a character that is not a numeral is left unchanged.
    ''' Input without 丁目 is returned as it is.
    ''' </summary>
    Public Function RepChouNo(ByVal Ad1 As String) As String
        Dim SWK(2) As String
        Dim ANS As String
        ANS = ""
        '丁目が含まれていた場合
        If InStr(Ad1, "丁目") > 0 Then
            '丁目より前
            SWK(0) = Ad1.Substring(0, InStr(Ad1, "丁目") - 1)
            '丁目より後
            SWK(1) = Ad1.Substring(InStr(Ad1, "丁目") - 1)
            If SWK.Length > 1 Then
                SWK(2) = SWK(0).Substring(SWK(0).Length - 1)
                Select Case SWK(2)
                    Case "一"
                        SWK(2) = "1"
                    Case "二"
                        SWK(2) = "2"
                    Case "三"
                        SWK(2) = "3"
                    Case "四"
                        SWK(2) = "4"
                    Case "五"
                        SWK(2) = "5"
                    Case "六"
                        SWK(2) = "6"
                    Case "七"
                        SWK(2) = "7"
                    Case "八"
                        SWK(2) = "8"
                    Case "九"
                        SWK(2) = "9"
                    Case "十"
                        SWK(2) = "10"
                    Case Else
                        SWK(2) = SWK(2)
                End Select
                ANS = SWK(0).Substring(0, SWK(0).Length - 1)
                ANS = ANS & SWK(2)
                ANS = ANS & SWK(1)
            End If

            Return ANS
        End If
        Return Ad1
    End Function

    '-------------------------------------------------
    '2次元バーコードのデータ
    'Code Charactorから"a,b,c"という文字を取り除く
    '-------------------------------------------------
    Function CBar処理(ByVal uBAN As String, ByVal uAD1 As String, ByVal uAD2 As String) As String

        ' The native YubinBarcode call writes the raw barcode into a StringBuilder with capacity
        ' 256, and FIX_C_bcode then turns that output into the final characters; the returned
        ' status is not inspected.
        Dim outcode As Object                                     '２次元バーコード用
        Dim istatus As Integer
        Dim DataKanri As String
        outcode = New System.Text.StringBuilder("", 256)
        ' Chr(0) ends the postcode string for the native routine, and the two address parts are
        ' passed joined together.
        istatus = YubinBarcode(uBAN & Chr(0), uAD1 & uAD2, outcode)
        DataKanri = FIX_C_bcode(outcode.ToString())
        CBar処理 = DataKanri
    End Function

    '-------------------------------------------------------------------------------------
    '   機能      : データ　特殊文字（a b c)を削除 
    '   引数      : strCbarcode ----＞入力データ
    '   返り値    : 編集データ
    '-------------------------------------------------------------------------------------
    Function FIX_C_bcode(ByVal strCbarcode As Object) As String

        ' Removes the first character and the last two, cuts the string at the first 'd', then
        ' rewrites a/b/c escapes. Before position 20, a pair a0–a9, b0–b9 or c0–c5 becomes one
        ' letter A–Z and the digit is skipped, so "12a3" gives "12D"; a pair not in the table
        ' keeps its letter but still loses the next character. From position 20 on, a lone a, b or
        ' c becomes CC1, CC2 or CC3.
        Dim i As Short
        Dim strCbarcode3 As String
        Dim CbarStr As String
        Dim ovflchar As String
        Dim p1 As Short

        strCbarcode3 = ""

        ' Empty input returns "" before the slicing below, which needs at least three characters.
        If strCbarcode = "" Then
            FIX_C_bcode = ""
            Exit Function
        End If

        CbarStr = CStr(strCbarcode)  'バーコード文字列
        CbarStr = CbarStr.Substring(1) 'Cbarcode LC
        CbarStr = CbarStr.Substring(0, Len(CbarStr) - 2) 'Cbarcode3 取る

        '** ＣＥは0x64 'd' にあたる ***************************

        p1 = CbarStr.IndexOf("d")    'カンジ文字  以後は郵便外データー

        ' Everything from the first 'd' onward is dropped before the escapes are processed.
        If p1 <> -1 Then                                'カンジ文字がある。
            CbarStr = CbarStr.Substring(0, p1)
        End If

        For i = 1 To Len(CbarStr)
            ovflchar = CbarStr.Substring(i - 1, 1)

            If ovflchar = "a" Or ovflchar = "b" Or ovflchar = "c" Then
                If i < 20 Then                            'カンジ部 400語 なので
                    Select Case CbarStr.Substring(i - 1, 2)
                        Case "a0"
                            ovflchar = "A"
                        Case "a1"
                            ovflchar = "B"
                        Case "a2"
                            ovflchar = "C"
                        Case "a3"
                            ovflchar = "D"
                        Case "a4"
                            ovflchar = "E"
                        Case "a5"
                            ovflchar = "F"
                        Case "a6"
                            ovflchar = "G"
                        Case "a7"
                            ovflchar = "H"
                        Case "a8"
                            ovflchar = "I"
                        Case "a9"
                            ovflchar = "J"
                        Case "b0"
                            ovflchar = "K"
                        Case "b1"
                            ovflchar = "L"
                        Case "b2"
                            ovflchar = "M"
                        Case "b3"
                            ovflchar = "N"
                        Case "b4"
                            ovflchar = "O"
                        Case "b5"
                            ovflchar = "P"
                        Case "b6"
                            ovflchar = "Q"
                        Case "b7"
                            ovflchar = "R"
                        Case "b8"
                            ovflchar = "S"
                        Case "b9"
                            ovflchar = "T"
                        Case "c0"
                            ovflchar = "U"
                        Case "c1"
                            ovflchar = "V"
                        Case "c2"
                            ovflchar = "W"
                        Case "c3"
                            ovflchar = "X"
                        Case "c4"
                            ovflchar = "Y"
                        Case "c5"
                            ovflchar = "Z"
                    End Select
                    ' Advancing i inside the loop skips the digit of the pair, because Next then
                    ' adds one more.
                    i = i + 1
                Else                                        'i => 20 だったら77行目小文字撲滅活動する。

                    Select Case ovflchar
                        Case "a"
                            ovflchar = "CC1"
                        Case "b"
                            ovflchar = "CC2"
                        Case "c"
                            ovflchar = "CC3"
                        Case Else
                            '何もせんと元へ
                    End Select

                End If
            End If

            strCbarcode3 = strCbarcode3 & ovflchar

        Next

        FIX_C_bcode = strCbarcode3
    End Function

End Module
