''' <summary>
''' Prints one address label, either for a single benefit record found by barcode or for the
''' municipality's own mailing label, and can print it directly or show a preview. The print and
''' preview buttons set dPMode and call Print. Print picks the label kind and then runs three steps:
''' GetPrintData queries the server into mobjRecordSet, SetPrintData copies a template Access file
''' and writes a 設定 row and a 申請書 row from that recordset, and PrintLabel renders the report named
''' in wRpt from that file. pラベル種類, mobjRecordSet, ErrorMSG and wMDB are shared between these steps,
''' so GetPrintData must run before SetPrintData and SetPrintData before PrintLabel.
''' </summary>
Public Class frm宛名ラベル印刷
    Inherits frm受付系画面ベース

    ''' <summary>
    ''' GetPrintData clears this text and fills it only when the query itself fails. Print uses
    ''' empty versus non-empty to decide whether to show the detailed error box.
    ''' </summary>
    Protected mstrエラー内容 As String
    ''' <summary>
    ''' Filled by GetPrintData and read again by SetPrintData, which rewinds it with MoveFirst. It
    ''' is set to Nothing only after the 申請書 insert succeeds.
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing

    ''' <summary>
    ''' Set by the caller before the form is shown. A non-blank barcode switches Load into reprint
    ''' layout, and it is the only record key the benefit query filters on besides gSystemMode.
    ''' </summary>
    Public pバーコード As String = ""
    Public p国籍区分 As String = ""
    Public p支給番号 As String = ""
    ''' <summary>
    ''' Print overwrites this with "2" while chk自治体 is ticked, so it holds the kind for the current
    ''' print, not the caller's value.
    ''' </summary>
    Public pラベル種類 As String = ""
    Private mラベル種類 As String = ""  ' pラベル種類 as the screen was opened with

    ''' <summary>
    ''' 0 means print and 1 means preview. It reaches the template database as Set1 and is also
    ''' passed to PrintLabel.
    ''' </summary>
    Private dPMode As Integer
    ''' <summary>
    ''' Path of the working Access file without its extension. SetPrintData sets it and Print hands
    ''' it to PrintLabel.
    ''' </summary>
    Private wMDB As String = ""

    Private Const cTitle As String = "ラベル印刷"

    '地方公共団体情報データ
    Private Structure JITITAI_DATA
        ''' <summary>
        ''' SetPrintData fills these fields from v項目名_自治体 rows by キー１: 1 to 6, then 81 for the
        ''' postal code and 82 for the address. Other keys are ignored, and a key that has no row
        ''' leaves its field Nothing.
        ''' </summary>
        Dim 市区町村名 As String
        Dim 市区町村長氏名 As String
        Dim 市区町村長役職 As String
        Dim 申請期限日 As String
        Dim 問合せ先 As String
        Dim 問合せ先電話 As String
        Dim 郵便番号 As String
        Dim 住所 As String
    End Structure

    Private ErrorMSG As String
    Private dJititaiData As JITITAI_DATA

    ''' <summary>
    ''' Gives the "database.dbo." prefix that lets the benefit query join to 個人情報 in the recipient
    ''' database from the current connection.
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' mラベル種類 keeps the caller's label kind before Print can overwrite pラベル種類. In reprint mode the
    ''' panel is moved into view and chk自治体 starts unchecked. When the kind is "1", the screen is
    ''' retitled as an application-form label.
    ''' </summary>
    Private Sub frm宛名ラベル印刷_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mラベル種類 = pラベル種類

        If pバーコード.Trim <> "" Then
            '再印刷
            pnlRePrint.Top = 35
            pnlRePrint.Left = 5
            pnlRePrint.Visible = True

            '自治体向け送付用ラベル
            chk自治体.Checked = False

            '再印刷の場合
            If pラベル種類.Trim = "1" Then
                Label1.Text = "申請書ラベル印刷"
                lbl補足.Text = ""
                Me.Text = "申請書ラベル印刷"
            End If

        Else
            pnlRePrint.Visible = False
        End If
    End Sub

    Private Sub cmd戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        dPMode = 0
        Call Print()
    End Sub

    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        dPMode = 1
        Call Print()
    End Sub

    ''' <summary>
    ''' Report choice: kinds "0" and "2" use atena_sheet_s and kind "1" uses rpt_label70. Any other
    ''' kind leaves wRpt empty.
    ''' </summary>
    Private Sub Print()

        Dim wFlg As Boolean = False
        '自治体向け送付用ラベル
        If chk自治体.Checked = True Then
            pラベル種類 = "2"
        Else
            ' Unchecked again, the label is the one the screen was opened for.
            pラベル種類 = mラベル種類
        End If

        ' A non-empty mstrエラー内容 means the query itself failed, so the DB error text is shown. An
        ' empty one means the query succeeded but found no rows.
        If GetPrintData() = False Then
            If String.IsNullOrEmpty(mstrエラー内容) Then
                ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If
            Exit Sub
        End If

        Dim wRpt As String = ""
        Select Case pラベル種類
            Case "0", "2"
                wRpt = "atena_sheet_s"
            Case "1"
                wRpt = "rpt_label70"
        End Select

        ' SetPrintData shows its own error message, so Print only stops here.
        wFlg = SetPrintData(dPMode, wRpt)
        If wFlg = False Then Exit Sub

        PrintLabel(dPMode, wMDB, wRpt, cTitle)

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal; for example O'Neil
    ''' becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Function GetPrintData() As Boolean
        Dim fnRtn As Boolean = False
        Dim w住帯コード As String
        Dim wCount As Integer
        Dim wJyusyoCD1 As String = ""
        Dim wJyusyoCD2 As String = ""
        Dim wJyusyo1 As String = ""
        Dim wJyusyo2 As String = ""
        Dim wSQL As String

        wCount = -1
        wJyusyo1 = ""
        wJyusyo2 = ""

        mstrエラー内容 = String.Empty

        Dim objDB As CDB

        wSQL = ""

        ' The benefit query joins 定額給付情報 to 個人情報 on 世帯コード. The name falls back to カナ氏名 when 漢字氏名
        ' is empty. For the address, a non-blank 送付先郵便番号 selects every 送付先 column, otherwise a
        ' non-blank 異動先郵便番号 selects the 異動先 columns, otherwise 現住所 is used. Because the choice is
        ' keyed on the postal code, the postal code, code and both address lines always come from
        ' the same address.
        If pラベル種類 <> "2" Then 'Like pラベル種類 = "0"
            wSQL = wSQL & "SELECT [定額給付情報].[種別コード],[定額給付情報].[国籍区分],[定額給付情報].[世帯コード],"
            wSQL = wSQL & " [定額給付情報].[代表者番号],[定額給付情報].[バーコード],[定額給付情報].[申請者番号],"
            wSQL = wSQL & " [定額給付情報].[支給番号],"
            wSQL = wSQL & " [個人情報].[個人番号],[個人情報].[生年月日],"
            wSQL = wSQL & " (CASE "
            wSQL = wSQL & " WHEN 漢字氏名 IS NOT NULL AND 漢字氏名 <> '' THEN 漢字氏名"
            wSQL = wSQL & " ELSE カナ氏名 END) AS 氏名, "
            wSQL = wSQL & " [個人情報].[生年月日],[個人情報].[続柄コード],[個人情報].[続柄名],"
            wSQL = wSQL & " (CASE "
            wSQL = wSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先郵便番号"
            wSQL = wSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先郵便番号"
            wSQL = wSQL & " ELSE 現住所郵便番号 END) AS 郵便番号, "
            wSQL = wSQL & " (CASE "
            wSQL = wSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先住所コード"
            wSQL = wSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先住所コード"
            wSQL = wSQL & " ELSE 現住所住所コード END) AS 住所コード, "
            wSQL = wSQL & " (CASE "
            wSQL = wSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先住所１"
            wSQL = wSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先住所１"
            wSQL = wSQL & " ELSE 現住所１ END) AS 住所１, "
            wSQL = wSQL & " (CASE "
            wSQL = wSQL & " WHEN 送付先郵便番号 IS NOT NULL AND 送付先郵便番号 <> '' THEN 送付先住所２"
            wSQL = wSQL & " WHEN 異動先郵便番号 IS NOT NULL AND 異動先郵便番号 <> '' THEN 異動先住所２"
            wSQL = wSQL & " ELSE 現住所２ END) AS 住所２, "
            wSQL = wSQL & " [個人情報].[代表者番号],[個人情報].[子育て給付金フラグ]"
            wSQL = wSQL & " FROM"
            wSQL = wSQL & " 定額給付情報 INNER JOIN " & 受給者ＤＢ物理名 & "個人情報"
            wSQL = wSQL & " ON 定額給付情報.世帯コード = " & 受給者ＤＢ物理名 & "個人情報.世帯コード"
            wSQL = wSQL & " WHERE ("
            wSQL = wSQL & " ([定額給付情報].[種別コード] = " & gSystemMode & ") "
            wSQL = wSQL & " AND ([定額給付情報].[バーコード] ='" & SqlText(pバーコード) & "')"
            wSQL = wSQL & ")"
        Else
            'Like pラベル種類 = "2"
            wSQL = wSQL & "SELECT"
            ' Reads every key and translation row of the municipality view, ordered by キー１.
            wSQL = wSQL & " GetDate()AS[サーバー日時],キー１"
            wSQL = wSQL & ",翻訳１"
            wSQL = wSQL & " FROM"
            wSQL = wSQL & " v項目名_自治体"
            wSQL = wSQL & " ORDER BY キー１"
        End If
        objDB = gobjDB
        ' Waits up to 30 on the query. On failure the DB layer's error text is copied out before
        ' the object reference is dropped.
        fnRtn = objDB.RsSelect(wSQL, mobjRecordSet, 30)
        If fnRtn = False Then
            mstrエラー内容 = objDB.エラー内容
        End If
        objDB = Nothing

        ' Only checks whether at least one row exists, so wCount ends as 0 or 1. Exit Do runs
        ' before MoveNext, so the cursor is left on the first row.
        wCount = 0
        If fnRtn = True Then
            With mobjRecordSet
                Do While .EOF = False
                    wCount = wCount + 1
                    If wCount > 0 Then Exit Do
                    .MoveNext()
                Loop
            End With
        End If
        ' An empty result returns False with mstrエラー内容 still empty, so Print shows this ErrorMSG
        ' through the common message box.
        If fnRtn = False Or wCount = 0 Then
            If pラベル種類 <> "2" Then 'Like pラベル種類 = "0"
                ErrorMSG = "該当する給付情報が取得できませんでした"
            Else
                ErrorMSG = "自治体情報が取得できませんでした"
            End If

            fnRtn = False
            Return fnRtn
        End If

        Return fnRtn
    End Function

    ''' <summary>
    ''' pFlg receives dPMode and pPrint receives the report name. A template in the custom folder
    ''' takes priority over the one in the application folder. The existing .mdb is deleted and
    ''' recopied from .org, so every print starts from the template's tables.
    ''' </summary>
    Private Function SetPrintData(ByVal pFlg As String, ByVal pPrint As String) As Boolean
        Dim wFlg As Boolean = False

        Dim wPath As String
        Dim wSQL As String

        wMDB = ""
        wPath = ""
        wPath = Dir(My.Application.Info.DirectoryPath & "\custom\給付金印刷.org")
        If wPath <> "" Then
            wMDB = My.Application.Info.DirectoryPath & "\custom\給付金印刷"
        Else
            wMDB = My.Application.Info.DirectoryPath & "\給付金印刷"
        End If
        If Dir(wMDB & ".mdb") <> "" Then Kill(wMDB & ".mdb")
        FileCopy(wMDB & ".org", wMDB & ".mdb")

        wFlg = OpenDataBase()
        If wFlg = False Then Return False

        wSQL = ""

        ' The 設定 row tells the report side the print mode and the report name. Set3 is a single
        ' space.
        wSQL = wSQL & "INSERT INTO 設定 (Set1,Set2,Set3)"
        wSQL = wSQL & " VALUES ( '" & pFlg & "','" & pPrint & "',' ')"

        gConElect.BeginTrans()

        ' The first insert and its commit are routed to ErrHandle. After On Error GoTo 0, a second
        ' transaction is opened for the label row.
        On Error GoTo ErrHandle
        Call gConElect.Execute(wSQL & ";")
        gConElect.CommitTrans()

        On Error GoTo 0

        gConElect.BeginTrans()

        ' Rewinds the recordset GetPrintData read, so the benefit branch uses the first row and
        ' the municipality loop sees every row.
        mobjRecordSet.MoveFirst()

        wSQL = ""

        If pラベル種類 <> "2" Then 'Like pラベル種類 = "0"

            ' The barcode fills both バーコード and 照会番号, and the postal code fills both カスタマーバーコード and
            ' 郵便番号. Each address line is split at 20 characters, and the second piece takes the
            ' whole rest: a 25-character 住所１ becomes 20 characters in 住所1 and 5 in 住所2. 住所２ fills
            ' 住所3 and 住所4 the same way.
            wSQL = wSQL & "INSERT INTO 申請書 "
            wSQL = wSQL & " (バーコード,照会番号,"
            wSQL = wSQL & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,"
            wSQL = wSQL & "送付氏名1,送付氏名2,送付氏名3,住所コード"
            wSQL = wSQL & ")"
            wSQL = wSQL & " VALUES ( '" & SqlText(CDB.NullToSpace(mobjRecordSet.Fields("バーコード").Value).ToString)
            wSQL = wSQL & "','" & SqlText(CDB.NullToSpace(mobjRecordSet.Fields("バーコード").Value).ToString)
            wSQL = wSQL & "','" & SqlText(CDB.NullToSpace(mobjRecordSet.Fields("郵便番号").Value).ToString)
            wSQL = wSQL & "','" & SqlText(CDB.NullToSpace(mobjRecordSet.Fields("郵便番号").Value).ToString)
            Dim s住所１ As String = CDB.NullToSpace(mobjRecordSet.Fields("住所１").Value).ToString
            If Len(s住所１) > 20 Then
                wSQL = wSQL & "','" & SqlText(s住所１.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s住所１.Substring(20))
            Else
                wSQL = wSQL & "','" & SqlText(s住所１)
                wSQL = wSQL & "','"
            End If
            Dim s住所２ As String = CDB.NullToSpace(mobjRecordSet.Fields("住所２").Value).ToString
            If Len(s住所２) > 20 Then
                wSQL = wSQL & "','" & SqlText(s住所２.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s住所２.Substring(20))
            Else
                wSQL = wSQL & "','" & SqlText(s住所２)
                wSQL = wSQL & "','"
            End If
            ' The name fills up to three fields, and the last field holds all remaining
            ' characters: 45 characters give 20, 20 and 5. Unused fields are written as empty
            ' strings.
            Dim s氏名 As String = CDB.NullToSpace(mobjRecordSet.Fields("氏名").Value).ToString
            If Len(s氏名) > 40 Then
                wSQL = wSQL & "','" & SqlText(s氏名.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s氏名.Substring(20, 20))
                wSQL = wSQL & "','" & SqlText(s氏名.Substring(40))
            ElseIf Len(s氏名) > 20 Then
                wSQL = wSQL & "','" & SqlText(s氏名.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s氏名.Substring(20))
                wSQL = wSQL & "','"
            Else
                wSQL = wSQL & "','" & SqlText(s氏名)
                wSQL = wSQL & "','"
                wSQL = wSQL & "','"
            End If
            wSQL = wSQL & "','" & SqlText(CDB.NullToSpace(mobjRecordSet.Fields("住所コード").Value).ToString)
            wSQL = wSQL & "' )"

        Else
            'Like pラベル種類 = "2"
            Do While Not mobjRecordSet.EOF

                If mobjRecordSet.Fields("キー１").Value = 1 Then
                    dJititaiData.市区町村名 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 2 Then
                    dJititaiData.市区町村長氏名 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 3 Then
                    dJititaiData.市区町村長役職 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 4 Then
                    dJititaiData.申請期限日 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 5 Then
                    dJititaiData.問合せ先 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 6 Then
                    dJititaiData.問合せ先電話 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 81 Then
                    dJititaiData.郵便番号 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                If mobjRecordSet.Fields("キー１").Value = 82 Then
                    dJititaiData.住所 = CDB.NullToSpace(mobjRecordSet.Fields("翻訳１").Value).ToString
                End If

                mobjRecordSet.MoveNext()
            Loop

            wSQL = wSQL & "INSERT INTO 申請書 "
            wSQL = wSQL & " ("
            wSQL = wSQL & "カスタマーバーコード,郵便番号,住所1,住所2,住所3,住所4,"
            wSQL = wSQL & "送付氏名1,送付氏名2,送付氏名3"
            wSQL = wSQL & ")"
            ' The postal code goes in raw as カスタマーバーコード, then as its first three and next four
            ' characters joined by a hyphen; for example 1234567 becomes 123-4567. This branch
            ' supplies no バーコード, 照会番号 or 住所コード.
            wSQL = wSQL & " VALUES ( '" & SqlText(dJititaiData.郵便番号)
            wSQL = wSQL & "','" & SqlText(dJititaiData.郵便番号.Substring(0, 3)) & "-" & SqlText(dJititaiData.郵便番号.Substring(3, 4))
            ' The address is split into four 20-character pieces, and the last used piece takes
            ' the rest: 65 characters give 20, 20, 20 and 5.
            Dim s住所 As String = dJititaiData.住所
            If Len(s住所) > 60 Then
                wSQL = wSQL & "','" & SqlText(s住所.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s住所.Substring(20, 20))
                wSQL = wSQL & "','" & SqlText(s住所.Substring(40, 20))
                wSQL = wSQL & "','" & SqlText(s住所.Substring(60))
            ElseIf Len(s住所) > 40 Then
                wSQL = wSQL & "','" & SqlText(s住所.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s住所.Substring(20, 20))
                wSQL = wSQL & "','" & SqlText(s住所.Substring(40))
                wSQL = wSQL & "','"
            ElseIf Len(s住所) > 20 Then
                wSQL = wSQL & "','" & SqlText(s住所.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s住所.Substring(20))
                wSQL = wSQL & "','"
                wSQL = wSQL & "','"
            Else
                wSQL = wSQL & "','" & SqlText(s住所)
                wSQL = wSQL & "','"
                wSQL = wSQL & "','"
                wSQL = wSQL & "','"
            End If
            ' The inquiry contact fills 送付氏名1 to 3, so the municipality label shows it where a
            ' recipient's name would appear.
            Dim s問合せ先 As String = dJititaiData.問合せ先
            If Len(s問合せ先) > 40 Then
                wSQL = wSQL & "','" & SqlText(s問合せ先.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s問合せ先.Substring(20, 20))
                wSQL = wSQL & "','" & SqlText(s問合せ先.Substring(40))
            ElseIf Len(s問合せ先) > 20 Then
                wSQL = wSQL & "','" & SqlText(s問合せ先.Substring(0, 20))
                wSQL = wSQL & "','" & SqlText(s問合せ先.Substring(20))
                wSQL = wSQL & "','"
            Else
                wSQL = wSQL & "','" & SqlText(s問合せ先)
                wSQL = wSQL & "','"
                wSQL = wSQL & "','"
            End If
            wSQL = wSQL & "' )"
        End If

        ' If the insert succeeds, the recordset is released, the transaction is committed, the
        ' database is closed and True is returned, so control never falls into ErrHandle.
        On Error GoTo ErrHandle
        Call gConElect.Execute(wSQL & ";")

        With mobjRecordSet
            mobjRecordSet = Nothing
        End With

        gConElect.CommitTrans()

        CloseDataBase()

        On Error GoTo 0

        Return True

' Reached from either transaction. It shows the error text for Err.Number, rolls back the open
' transaction, closes the database and returns False, so Print skips PrintLabel.
ErrHandle:
        ShowErrorMessageException("印刷情報書込時(MDB)にエラーが発生しました", ErrorToString(Err.Number), cTitle, MessageBoxIcon.Error)
        gConElect.RollbackTrans()
        CloseDataBase()
        On Error GoTo 0
        Return False
    End Function

    ''' <summary>
    ''' Gives all three buttons the same background image for the current ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim wColorMode As ColorModeIndex = ColorMode
        Me.cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        Me.cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(wColorMode)
    End Sub

End Class
