''' <summary>
''' Builds the payment-status summary and detail reports as Excel files, then prints, previews or
''' saves them. Print validates the form and runs the steps in order. For the summary, GetPrintData
''' fills dFuriData with the display rows and dKyuufuData with per-state counts and sums.
''' SetPrintData merges them into dPrintData, and MakePrintData writes a template copy. For the
''' detail, GetPrintDataMeisai fills dPrintDataMeisai and MakePrintDataMeisai writes it out. Both
''' builders leave the output path in dTempName for PrintData or SaveData, and an empty dTempName
''' stops the flow; every query shares mobjRecordSet.
''' </summary>
Public Class frm支給状況印刷
    Inherits frm受付系画面ベース
    ''' <summary>
    ''' Driver error text from the last failed データ抽出 call. Print shows it as detail when it is
    ''' non-empty, and both data getters clear it at their start, so a message from an earlier run
    ''' does not reappear.
    ''' </summary>
    Protected mstrエラー内容 As String
    ''' <summary>
    ''' Single recordset reused by every report query. Each データ抽出 call replaces its contents, so
    ''' each reading loop finishes before the next query is issued.
    ''' </summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing

    Private dPMode As Integer '動作モード 0:印刷 1:プレビュー 2:ファイル出力
    Private dPrint As Integer '印刷種別  0:総括表 1:明細表 
    ''' <summary>
    ''' Code taken from d受付場所コード at the combo index. The value "00" means no reception-place
    ''' condition is added to any query.
    ''' </summary>
    Private dPlace As String '抽出場所
    ''' <summary>
    ''' Path of the workbook copy in the PRTTEMP folder, built by MakePrintData or
    ''' MakePrintDataMeisai. It is set to empty on any failure, and Print checks for that before
    ''' printing or saving.
    ''' </summary>
    Private dTempName As String '印刷ファイル
    ''' <summary>
    ''' Set in Print: 0 when only chk2_1 is checked, 1 when only chk2_2, and 2 when both.
    ''' </summary>
    Private dSikyuu As Integer '支給対象

    Private Const cExcelName = "支給状況総括表" '印刷のエクセルファイル
    Private Const cExcelName2 = "支給状況明細表" '印刷のエクセルファイル
    Private Const cTitle = "支給状況印刷"
    ''' <summary>
    ''' Parallel arrays filled by 受付場所情報取得 in the same order as the cmb受付場所 items, so one combo
    ''' index selects both the display name and the code. Index 0 is the all-places entry.
    ''' </summary>
    Private d受付場所名 As String()
    Private d受付場所コード As String()
    ''' <summary>
    ''' User-facing message set by the data getters when they return False; Print shows it in the
    ''' error dialog.
    ''' </summary>
    Private ErrorMSG As String

    ''' <summary>
    ''' One display row of the summary, in print order. It is a bank branch (method 1), the single
    ''' fixed-bank row (method 2), a reception place for cash (method 3, with the place code held in
    ''' 支店コード), or a blank separator with method 0.
    ''' </summary>
    Private Structure FURIKOMI_DATA
        Dim 支給方法区分 As Integer
        Dim 金融機関コード As String
        Dim 支店コード As String
        Dim 銀行名 As String
        Dim 支店名 As String
    End Structure

    Private dFuriData() As FURIKOMI_DATA

    ''' <summary>
    ''' One grouped row from the aggregate queries: the household count and summed 給付額計 for one
    ''' combination of state, transfer result and bank/branch or place. For cash rows, 支店コード holds
    ''' the reception-place code.
    ''' </summary>
    Private Structure KYUUFU_DATA
        Dim 支給方法区分 As Integer
        Dim 状態フラグ As Integer
        Dim 振込み結果 As Integer
        Dim 金融機関コード As String
        Dim 支店コード As String
        Dim 振込件数 As Long
        Dim 振込金額 As Long
    End Structure

    Private dKyuufuData() As KYUUFU_DATA

    ''' <summary>
    ''' Summary row after SetPrintData has matched the dKyuufuData aggregates onto the dFuriData
    ''' layout. Each count and amount pair is a running sum.
    ''' </summary>
    Private Structure PRINT_DATA
        Dim 支給方法区分 As Integer
        Dim 金融機関コード As String
        Dim 支店コード As String
        Dim 金融機関名 As String
        Dim 支店名 As String
        Dim 口座登録件数 As Long
        Dim 口座登録金額 As Long
        Dim データ作成件数 As Long
        Dim データ作成金額 As Long
        Dim 振込ＯＫ件数 As Long
        Dim 振込ＯＫ金額 As Long
        Dim 振込ＮＧ件数 As Long
        Dim 振込ＮＧ金額 As Long
    End Structure

    Private dPrintData() As PRINT_DATA

    ''' <summary>
    ''' One household line of the detail sheet. Both dates use the default Date value #12:00:00 AM#
    ''' to mean no value, and MakePrintDataMeisai leaves such cells blank.
    ''' </summary>
    Private Structure PRINT_DATA_MEISAI
        Dim 支給番号 As Long
        Dim 代表者番号 As Long
        Dim 世帯コード As String
        Dim 金融機関名 As String
        Dim 支店名 As String
        Dim 氏名 As String
        Dim カナ氏名 As String
        Dim カナ氏名2 As String
        Dim 給付額計 As Long
        Dim 支給方法 As String
        Dim 口座種目 As String
        Dim 口座番号 As String
        Dim 口座情報登録日 As Date
        Dim 振込み日 As Date
        Dim 住所 As String
    End Structure

    Private dPrintDataMeisai() As PRINT_DATA_MEISAI

    ''' <summary>
    ''' Period parsed from the two text boxes in Print. It is used in every date condition and in
    ''' the 期間 header of both sheets.
    ''' </summary>
    Private d開始日 As Date
    Private d終了日 As Date

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#Region "プロパティー"
    ''' <summary>
    ''' Prefix "&lt;database&gt;.dbo." for the recipient database. The detail queries put it before
    ''' table names so they can join its 個人情報 table with tables in the reception database.
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseJ + ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' Same three-part prefix for the reception database. The detail queries use it for 定額給付情報,
    ''' 振込情報, 銀行マスタ and 項目名.
    ''' </summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseU + ".dbo."
        End Get
    End Property

#End Region
    ''' <summary>
    ''' Shared by both calendar buttons; the sender's Name decides which date box is read and
    ''' written.
    ''' </summary>
    Private Sub cmdカレンダー_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click

        Dim objForm As New frmカレンダー
        Dim txtTarget As TextBox
        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            txtTarget = txt日付開始
        Else
            txtTarget = txt日付終了
        End If
        With objForm
            Dim date選択日付 As Date
            ' Preselects the box's current date only when it parses; otherwise the calendar keeps
            ' its own initial date.
            If C日付.TryParse(txtTarget.Text, date選択日付) Then
                .選択日付 = date選択日付
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Writes back in the same era format that Print later parses with C日付.TryParse.
                txtTarget.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        ' Disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        objForm.Dispose()
        objForm = Nothing

    End Sub

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' The three output buttons only set dPMode (0 print, 1 preview, 2 save) and share Print,
        ' which reads it after building each file.
        dPMode = 0
        Print()
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        dPMode = 1
        Print()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        dPMode = 2
        Print()
    End Sub

    ''' <summary>
    ''' Validates the input, then builds and outputs the summary, the detail, or both in that order.
    ''' optType1 runs both, optType2 only the summary, and optType3 only the detail. Every check
    ''' that fails shows a message and returns before any query runs.
    ''' </summary>
    Private Sub Print()

        ' Empty boxes are reported before any parse is tried, so the user is told which end of the
        ' period is missing.
        If txt日付開始.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の開始日が入力されていません", "振込データ出力", MessageBoxIcon.Error)
            Exit Sub
        End If

        If txt日付終了.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の終了日が入力されていません", "振込データ出力", MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A successful parse also stores the dates in d開始日 and d終了日, which the query builders and
        ' sheet headers read later.
        If Not C日付.TryParse(txt日付開始.Text, d開始日) Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Not C日付.TryParse(txt日付終了.Text, d終了日) Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Equal dates pass this check and give a one-day period, because every date condition uses
        ' >= and <=.
        If d開始日 > d終了日 Then
            ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' At least one nationality box is required, so the OR group the query builders wrap in
        ' parentheses always has content.
        If chk2_1.Checked = False And chk2_2.Checked = False Then
            ShowErrorMessageCommon("支給対象を選択してください", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        If chk1_1.Checked = False And chk1_2.Checked = False And chk1_3.Checked = False Then
            ShowErrorMessageCommon("受付状況を選択してください", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Sub-states and bank types apply only to transfer or online, so a cash-only run skips
        ' these two checks.
        If chk1_1.Checked = True Or _
           chk1_3.Checked = True Then
            If chk1_1_1.Checked = False And _
               chk1_1_2.Checked = False And _
               chk1_1_3.Checked = False And _
               chk1_1_4.Checked = False Then
                ShowErrorMessageCommon("受付状況を選択してください", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
            If chk3_1.Checked = False And _
               chk3_2.Checked = False Then
                ShowErrorMessageCommon("対象金融機関を選択してください", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If


        If chk2_1.Checked = True And chk2_2.Checked = True Then
            dSikyuu = 2
        Else
            If chk2_1.Checked = True Then
                dSikyuu = 0
            End If
            If chk2_2.Checked = True Then
                dSikyuu = 1
            End If
        End If

        ' SelectedIndex indexes the parallel code array. Load selects index 0, so "00" (no place
        ' filter) is the default.
        dPlace = d受付場所コード(Me.cmb受付場所.SelectedIndex)

        If optType1.Checked = True Or optType2.Checked = True Then

            ' dPrint is set before any output because SaveData picks the default file name from
            ' it.
            dPrint = 0

            ' On failure, ErrorMSG holds the user message. mstrエラー内容 is non-empty only when a
            ' query itself failed, and in that case the driver detail is shown as well.
            If GetPrintData() = False Then
                If String.IsNullOrEmpty(mstrエラー内容) Then
                    ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
                Else
                    ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
                End If
                Exit Sub
            End If

            ' SetPrintData needs both arrays from a successful GetPrintData, and MakePrintData
            ' then reads dPrintData.
            SetPrintData()

            MakePrintData()
            ' An empty dTempName means MakePrintData has already shown its own message, so this
            ' path exits silently.
            If dTempName = "" Then
                Exit Sub
            End If

            ' Modes 0 and 1 are passed straight to PrintData as pView. Mode 2 opens the save
            ' dialog, which copies the file at dTempName.
            If dPMode < 2 Then
                PrintData(dPMode)
            Else
                SaveData()
            End If

        End If

        If optType1.Checked = True Or optType3.Checked = True Then

            ' The detail runs after the summary when optType1 is chosen and rebuilds dTempName. In
            ' save mode the user therefore gets one save dialog per report, each copying the file
            ' built just before it.
            dPrint = 1

            Me.Cursor = Cursors.WaitCursor
            Me.lblMSG.Top = 160
            Me.lblMSG.Left = 80
            Me.lblMSG.Text = "支給状況明細表" & Chr(13) & Chr(10) & "印刷用データを取得しています"
            Me.lblMSG.Visible = True
            ' Refresh repaints the label now, because the query that follows runs on the UI thread
            ' and would otherwise delay painting until it ends.
            Me.Refresh()
            If GetPrintDataMeisai() = False Then
                If String.IsNullOrEmpty(mstrエラー内容) Then
                    ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Error)
                Else
                    ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Error)
                End If
                ' Label and cursor are reset on this error exit just as after the file is built,
                ' so the form never stays in the busy state.
                Me.lblMSG.Visible = False
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Me.lblMSG.Text = "支給状況明細表" & Chr(13) & Chr(10) & "印刷用ファイルを作成しています"
            Me.Refresh()

            MakePrintDataMeisai()

            Me.lblMSG.Visible = False
            Me.Cursor = Cursors.Default
            If dTempName = "" Then
                Exit Sub
            End If

            If dPMode < 2 Then
                PrintData(dPMode)
            Else
                SaveData()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds both summary inputs. First it fills dFuriData with display rows: other-bank branches,
    ''' then the fixed-bank row, then cash reception places, with blank entries between banks and
    ''' between sections, and one final blank entry. Then it fills dKyuufuData with counts and
    ''' amounts grouped by state, result and bank/branch or place, using the same filters. It
    ''' returns False with ErrorMSG set when a query fails or when a section finds nothing and no
    ''' later section can supply rows.
    ''' </summary>
    Private Function GetPrintData() As Boolean
        Dim Kekka As Boolean = False
        Dim icnt As Integer = -1
        Dim iMax As Integer
        Dim sTempMsg As String = ""
        Dim sWhere As String
        Dim sWhere2 As String
        Dim sWhere3 As String
        Dim iRetCode As Integer
        Dim iHaniCode As Integer
        Dim sTempSQL As String
        Dim JYOUKEN As String

        sWhere = ""
        sWhere2 = ""
        sWhere3 = ""
        Me.mstrエラー内容 = String.Empty

        ' The nationality filter is split in two so the OR is added only when both boxes are
        ' checked. For example, with only chk2_2 checked, sWhere is "" and sWhere2 is "(b.国籍区分 =
        ' 1)", and the query gets AND ((b.国籍区分 = 1)).
        If Me.chk2_1.Checked = True Then
            sWhere = "(b.国籍区分 = 0)"
        End If

        If Me.chk2_2.Checked = True Then
            If sWhere <> "" Then
                sWhere2 = " OR "
            End If
            sWhere2 = sWhere2 & "(b.国籍区分 = 1)"
        End If

        sWhere3 = ""
        ' The 給付方法 filter applies only while chk1_3 is visible. Online alone selects 給付方法 '3';
        ' chk1_1 checked, with or without chk1_3, selects every other value.
        If Me.chk1_3.Visible Then
            If Me.chk1_3.Checked = True And Me.chk1_1.Checked = False Then
                sWhere3 = "(a.[給付方法]='3')"
            ElseIf Me.chk1_1.Checked = True Then
                sWhere3 = "(a.[給付方法]<>'3')"
            End If
        End If

        icnt = -1
        ' Preallocates 150001 entries. The loop grows the array by 100 when it is full, and the
        ' array is trimmed to the exact count at the end.
        iMax = 150000
        ReDim dFuriData(iMax)

        If Me.chk1_1.Checked = True Or chk1_3.Checked = True Then

            ' Other banks: one row per bank branch, joined to 銀行マスタ for the names. The master
            ' codes are cast to numbers for the comparison, and ORDER BY keeps all branches of one
            ' bank together, which the separator test below relies on.
            If Me.chk3_2.Checked = True Then 'その他金融機関

                sTempMsg = ""
                sTempMsg = sTempMsg & "SELECT b.[金融機関コード],b.[支店コード],c.[銀行名],c.[支店名] "
                sTempMsg = sTempMsg & " FROM (振込情報 b INNER JOIN 銀行マスタ c "
                sTempMsg = sTempMsg & " ON b.[金融機関コード] = CAST(c.[銀行コード] AS smallint) AND b.[支店コード] = CAST(c.[支店コード] AS int))"
                sTempMsg = sTempMsg & " INNER JOIN 定額給付情報 a "
                sTempMsg = sTempMsg & " ON a.[世帯コード] = b.[世帯コード] AND a.[種別コード] = b.[種別コード] "
                sTempMsg = sTempMsg & " WHERE b.[種別コード] = " & gSystemMode
                sTempMsg = sTempMsg & " AND b.[支給方法区分] = 1"
                sTempMsg = sTempMsg & " AND (b.削除フラグ = 0)"
                sTempMsg = sTempMsg & " AND (" & sWhere & sWhere2 & ")"
                If sWhere3 <> "" Then
                    sTempMsg = sTempMsg & " AND " & sWhere3
                End If

                ' The "00" all-places code adds no place condition; any other code is appended to
                ' the SQL text as it stands.
                If Me.dPlace <> "00" Then
                    sTempMsg = sTempMsg & " AND a.[受付場所コード] = " & dPlace
                End If
                sTempMsg = sTempMsg & " GROUP BY b.[金融機関コード], b.[支店コード], c.[銀行名], c.[支店名]"
                sTempMsg = sTempMsg & " ORDER BY b.[金融機関コード], b.[支店コード]"

                Kekka = データ抽出(sTempMsg, mobjRecordSet)

                If Kekka Then

                    With Me.mobjRecordSet

                        Do Until .EOF()

                            ' icnt is the last used index, so the array is grown before the next
                            ' write when it is already full.
                            If icnt >= iMax Then
                                iMax = iMax + 100
                                ReDim Preserve dFuriData(iMax)
                            End If
                            ' When the bank code differs from the previous entry, a blank method-0
                            ' entry is inserted first. For example, rows with bank codes 1, 1, 5
                            ' become entries 1, 1, blank, 5.
                            If icnt > -1 Then

                                If dFuriData(icnt).金融機関コード <> CDB.NullToSpace(.Fields("金融機関コード").Value).ToString Then
                                    icnt = icnt + 1
                                    dFuriData(icnt).支給方法区分 = 0
                                    dFuriData(icnt).金融機関コード = ""
                                    dFuriData(icnt).支店コード = ""
                                    dFuriData(icnt).銀行名 = ""
                                    dFuriData(icnt).支店名 = ""
                                End If

                            End If
                            icnt = icnt + 1

                            dFuriData(icnt).支給方法区分 = 1
                            dFuriData(icnt).金融機関コード = CDB.NullToSpace(.Fields("金融機関コード").Value).ToString
                            dFuriData(icnt).支店コード = CDB.NullToSpace(.Fields("支店コード").Value).ToString

                            dFuriData(icnt).銀行名 = CDB.NullToSpace(.Fields("銀行名").Value).ToString
                            dFuriData(icnt).支店名 = CDB.NullToSpace(.Fields("支店名").Value).ToString

                            .MoveNext()
                        Loop
                    End With

                End If

                ' A failed or empty other-bank query ends the run only when neither cash nor the
                ' fixed bank was also requested, since those sections can still supply rows.
                If Kekka = False Or icnt = -1 Then

                    If Me.chk1_2.Checked = False And Me.chk3_1.Checked = False Then

                        Me.ErrorMSG = "振込情報が取得できませんでした"
                        Return False
                    End If
                End If
            End If

            ' Fixed-bank section. The query only tests whether any matching 支給方法区分 2 record
            ' exists. GROUP BY on that single value gives at most one row, which becomes one entry
            ' with a hard-coded code and name.
            If Me.chk3_1.Checked = True Then

                sTempMsg = ""
                sTempMsg = sTempMsg & "SELECT b.[支給方法区分] "
                sTempMsg = sTempMsg & " FROM 振込情報 b "
                sTempMsg = sTempMsg & " INNER JOIN 定額給付情報 a "
                sTempMsg = sTempMsg & " ON a.[世帯コード] = b.[世帯コード] "
                sTempMsg = sTempMsg & " WHERE b.[種別コード] = " & gSystemMode
                sTempMsg = sTempMsg & " AND b.[支給方法区分] = '2'"
                sTempMsg = sTempMsg & " AND b.[削除フラグ] = 0"
                sTempMsg = sTempMsg & " AND (" & sWhere & sWhere2 & ")"
                If sWhere3 <> "" Then
                    sTempMsg = sTempMsg & " AND " & sWhere3
                End If

                If Me.dPlace <> "00" Then
                    sTempMsg = sTempMsg & " AND a.[受付場所コード] = " & dPlace
                End If
                sTempMsg = sTempMsg & " GROUP BY b.[支給方法区分]"

                Kekka = データ抽出(sTempMsg, mobjRecordSet)

                ' Makes room for the separator and the single row before writing; Max keeps iMax
                ' from ever shrinking.
                If icnt + 10 > iMax Then
                    iMax = System.Math.Max(iMax + 10, icnt + 10)
                    ReDim Preserve dFuriData(iMax)
                End If

                If Kekka Then
                    With Me.mobjRecordSet

                        ' A separator is added before this section only when the other-bank
                        ' section was requested and this query returned a row.
                        If Me.chk3_2.Checked = True Then
                            If .EOF = False Then
                                icnt = icnt + 1
                                dFuriData(icnt).支給方法区分 = 0
                                dFuriData(icnt).金融機関コード = ""
                                dFuriData(icnt).支店コード = ""
                                dFuriData(icnt).銀行名 = ""
                                dFuriData(icnt).支店名 = ""
                            End If
                        End If
                        Do Until .EOF()

                            icnt = icnt + 1

                            dFuriData(icnt).支給方法区分 = 2
                            dFuriData(icnt).金融機関コード = "9900"
                            dFuriData(icnt).支店コード = ""

                            dFuriData(icnt).銀行名 = "ゆうちょ銀行"
                            dFuriData(icnt).支店名 = ""

                            .MoveNext()
                        Loop
                    End With

                End If

                ' icnt is still -1 only if no section so far produced an entry. In that case the
                ' run fails unless cash can still add rows.
                If Kekka = False Or icnt = -1 Then

                    If Me.chk1_2.Checked = False Then

                        Kekka = False
                        Me.ErrorMSG = "振込情報が取得できませんでした"
                        Return False
                    End If
                End If
            End If
        End If

        ' Cash section: one entry per reception place that has cash records, named from 項目名 rows
        ' with 項目種別コード '44'. The place code goes in 支店コード so SetPrintData can match it.
        If Me.chk1_2.Checked = True Then

            sTempMsg = ""
            sTempMsg = sTempMsg & "SELECT c.[受付場所コード], a.[翻訳１] "
            sTempMsg = sTempMsg & " FROM (振込情報 b INNER JOIN 定額給付情報 c "
            sTempMsg = sTempMsg & " ON b.[世帯コード] = c.[世帯コード]) "
            sTempMsg = sTempMsg & " INNER JOIN 項目名 a "
            sTempMsg = sTempMsg & " ON c.[受付場所コード] = a.[キー１] "
            sTempMsg = sTempMsg & " WHERE b.[種別コード] = " & gSystemMode
            sTempMsg = sTempMsg & " AND b.[支給方法区分] = 3"
            sTempMsg = sTempMsg & " AND a.[項目種別コード] = '44'"
            sTempMsg = sTempMsg & " AND (b.削除フラグ = 0)"
            sTempMsg = sTempMsg & " AND (" & sWhere & sWhere2 & ")"
            If Me.dPlace <> "00" Then
                sTempMsg = sTempMsg & " AND c.[受付場所コード] = " & dPlace
            End If
            sTempMsg = sTempMsg & " GROUP BY c.[受付場所コード], a.[翻訳１]"
            sTempMsg = sTempMsg & " ORDER BY c.[受付場所コード]"

            Kekka = データ抽出(sTempMsg, mobjRecordSet)

            ' Ensures room for 50 more entries before the separator and place rows are written.
            If icnt + 50 > iMax Then
                iMax = System.Math.Max(iMax + 50, icnt + 50)
                ReDim Preserve dFuriData(iMax)
            End If

            If Kekka Then
                With Me.mobjRecordSet

                    ' A separator is added only when transfer (chk1_1) was requested and at least
                    ' one cash row follows.
                    If Me.chk1_1.Checked = True Then
                        If .EOF = False Then
                            icnt = icnt + 1
                            dFuriData(icnt).支給方法区分 = 0
                            dFuriData(icnt).金融機関コード = ""
                            dFuriData(icnt).支店コード = ""
                            dFuriData(icnt).銀行名 = ""
                            dFuriData(icnt).支店名 = ""
                        End If
                    End If
                    Do Until .EOF()

                        icnt = icnt + 1
                        dFuriData(icnt).支給方法区分 = 3
                        dFuriData(icnt).金融機関コード = ""
                        dFuriData(icnt).支店コード = CDB.NullToSpace(.Fields("受付場所コード").Value).ToString
                        dFuriData(icnt).銀行名 = "現金"
                        dFuriData(icnt).支店名 = CDB.NullToSpace(.Fields("翻訳１").Value).ToString

                        .MoveNext()
                    Loop
                End With

            End If

            ' icnt counts entries from all sections, so an empty cash result fails only when
            ' nothing at all was found. A query error always fails.
            If Kekka = False Or icnt = -1 Then

                ErrorMSG = "振込情報が取得できませんでした"
                Return False
            End If

        End If
        ' A final blank entry is always appended, and then the array is trimmed so UBound is the
        ' last entry. SetPrintData and MakePrintData both loop to UBound.
        icnt = icnt + 1

        dFuriData(icnt).支給方法区分 = 0
        dFuriData(icnt).金融機関コード = ""
        dFuriData(icnt).支店コード = ""
        dFuriData(icnt).銀行名 = ""
        dFuriData(icnt).支店名 = ""

        ReDim Preserve dFuriData(icnt)

        ' The second phase uses alias d for 定額給付情報, so the nationality filter is rebuilt with d.
        sWhere = ""
        sWhere2 = ""

        If Me.chk2_1.Checked = True Then
            sWhere = "(d.国籍区分 = 0)"
        End If

        If Me.chk2_2.Checked = True Then
            If sWhere <> "" Then
                sWhere2 = sWhere2 & " OR "
            End If
            sWhere2 = sWhere2 & "(d.国籍区分 = 1)"
        End If

        ' Re-aliases the 給付方法 filter from a to d. Its text has no other lowercase a, so only the
        ' alias changes.
        If String.IsNullOrEmpty(sWhere3) = False Then
            sWhere3 = sWhere3.Replace("a", "d")
        End If

        iRetCode = -1
        ' dKyuufuData gets 150001 slots, is filled by the three sections in turn, and is trimmed
        ' to iRetCode at the end.
        iHaniCode = 150000
        ReDim dKyuufuData(iHaniCode)

        If Me.chk1_1.Checked = True Or Me.chk1_3.Checked = True Then

            ' Other banks: counts households and sums 給付額計, cast to bigint so the SQL SUM does not
            ' overflow int, for each state, result and bank branch. The codes come from 振込情報, as
            ' in the first phase, so their string forms match in SetPrintData.
            If Me.chk3_2.Checked = True Then 'その他金融機関

                JYOUKEN = ""
                JYOUKEN = JYOUKEN & "SELECT "
                JYOUKEN = JYOUKEN & "d.[状態フラグ],d.[振込み結果],b.[金融機関コード],b.[支店コード],"
                JYOUKEN = JYOUKEN & "COUNT(d.[世帯コード])AS[件数],SUM(CAST(d.[給付額計] AS bigint))AS[金額]"
                JYOUKEN = JYOUKEN & " FROM 定額給付情報 d INNER JOIN 振込情報 b "
                JYOUKEN = JYOUKEN & " ON d.[種別コード]=b.[種別コード] AND d.[国籍区分]=b.[国籍区分] AND d.[世帯コード]=b.[世帯コード] "
                JYOUKEN = JYOUKEN & " WHERE b.[支給方法区分]='1' "
                ' 状態フラグ > 5 and < 9 keeps only states 6, 7 and 8, the three states SetPrintData
                ' distinguishes.
                JYOUKEN = JYOUKEN & " AND (d.[状態フラグ]>5 AND d.[状態フラグ]<9) "
                JYOUKEN = JYOUKEN & " AND (d.[種別コード] = " & gSystemMode & ")"
                JYOUKEN = JYOUKEN & " AND (b.削除フラグ = 0)"
                JYOUKEN = JYOUKEN & " AND (" & sWhere & sWhere2 & ")"
                If sWhere3 <> "" Then
                    JYOUKEN = JYOUKEN & " AND " & sWhere3
                End If
                If Me.dPlace <> "00" Then
                    JYOUKEN = JYOUKEN & " AND d.[受付場所コード] = " & dPlace
                End If
                ' The option buttons choose which date column the period applies to: reception
                ' date, account registration date or transfer date. With none checked, no date
                ' condition is added.
                If Me.optType2_1.Checked Then
                    JYOUKEN = JYOUKEN & " AND (d.受付日 >= " & CDB.To日付型(d開始日) _
                                      & " AND d.受付日 <= " & CDB.To日付型(d終了日) & ")"
                ElseIf optType2_2.Checked Then
                    JYOUKEN = JYOUKEN & " AND (d.口座情報登録日 >= " & CDB.To日付型(d開始日) _
                                      & " AND d.口座情報登録日 <= " & CDB.To日付型(d終了日) & ")"
                ElseIf optType2_3.Checked Then
                    JYOUKEN = JYOUKEN & " AND (d.振込み日 >= " & CDB.To日付型(d開始日) _
                                      & " AND d.振込み日 <= " & CDB.To日付型(d終了日) & ")"
                End If
                JYOUKEN = JYOUKEN & " GROUP BY d.[状態フラグ],d.[振込み結果],b.[金融機関コード],b.[支店コード] "

                sTempSQL = JYOUKEN
                ' Passes a 180-second command timeout; データ抽出 otherwise defaults to 60.
                Kekka = データ抽出(sTempSQL, mobjRecordSet, 180)
                If Kekka Then

                    With Me.mobjRecordSet
                        Do Until .EOF()

                            iRetCode = iRetCode + 1
                            dKyuufuData(iRetCode).支給方法区分 = 1
                            ' A DBNull state, result, count or amount is stored as 0. A state of 0
                            ' matches none of the state tests in SetPrintData.
                            dKyuufuData(iRetCode).状態フラグ = IIf(IsDBNull(.Fields("状態フラグ").Value), 0, .Fields("状態フラグ").Value)
                            dKyuufuData(iRetCode).振込み結果 = IIf(IsDBNull(.Fields("振込み結果").Value), 0, .Fields("振込み結果").Value)
                            dKyuufuData(iRetCode).金融機関コード = CDB.NullToSpace(.Fields("金融機関コード").Value).ToString
                            dKyuufuData(iRetCode).支店コード = CDB.NullToSpace(.Fields("支店コード").Value).ToString
                            dKyuufuData(iRetCode).振込件数 = IIf(IsDBNull(.Fields("件数").Value), 0, .Fields("件数").Value)
                            dKyuufuData(iRetCode).振込金額 = IIf(IsDBNull(.Fields("金額").Value), 0, .Fields("金額").Value)

                            .MoveNext()
                        Loop
                    End With

                End If
                ' The message depends on whether any aggregate row was read, and the run ends only
                ' when neither cash nor the fixed bank is also requested.
                If Kekka = False Or iRetCode = -1 Then

                    If Me.chk1_2.Checked = False And Me.chk3_1.Checked = False Then

                        Kekka = False
                        If iRetCode = -1 Then
                            ErrorMSG = "該当する給付情報がありませんでした"
                        Else
                            ErrorMSG = "給付情報が取得できませんでした"
                        End If
                        Return Kekka
                    End If
                End If

            End If

            ' Fixed bank: the same aggregation without the branch column. 支店コード is blank because
            ' SetPrintData matches method-2 rows on the method alone.
            If Me.chk3_1.Checked = True Then

                JYOUKEN = ""
                JYOUKEN = JYOUKEN & "SELECT "
                JYOUKEN = JYOUKEN & "d.[状態フラグ],d.[振込み結果],b.[金融機関コード],"
                JYOUKEN = JYOUKEN & "COUNT(d.[世帯コード])AS[件数],SUM(CAST(d.[給付額計] AS bigint))AS[金額]"
                JYOUKEN = JYOUKEN & " FROM 定額給付情報 d INNER JOIN 振込情報 b "
                JYOUKEN = JYOUKEN & " ON d.[種別コード]=b.[種別コード] AND d.[国籍区分]=b.[国籍区分] AND d.[世帯コード]=b.[世帯コード] "
                JYOUKEN = JYOUKEN & " WHERE b.[支給方法区分]='2' "
                JYOUKEN = JYOUKEN & " AND (d.[状態フラグ]>5 AND d.[状態フラグ]<9) "
                JYOUKEN = JYOUKEN & " AND (d.[種別コード] = " & gSystemMode & ")"
                JYOUKEN = JYOUKEN & " AND (b.削除フラグ = 0)"
                JYOUKEN = JYOUKEN & " AND (" & sWhere & sWhere2 & ")"
                If String.IsNullOrEmpty(sWhere3) = False Then
                    JYOUKEN = JYOUKEN & " AND " & sWhere3
                End If
                If Me.dPlace <> "00" Then
                    JYOUKEN = JYOUKEN & " AND d.[受付場所コード] = " & dPlace
                End If
                If Me.optType2_1.Checked Then
                    JYOUKEN = JYOUKEN & " AND (d.受付日 >= " & CDB.To日付型(d開始日) _
                                      & " AND d.受付日 <= " & CDB.To日付型(d終了日) & ")"
                ElseIf optType2_2.Checked Then
                    JYOUKEN = JYOUKEN & " AND (d.口座情報登録日 >= " & CDB.To日付型(d開始日) _
                                      & " AND d.口座情報登録日 <= " & CDB.To日付型(d終了日) & ")"
                ElseIf optType2_3.Checked Then
                    JYOUKEN = JYOUKEN & " AND (d.振込み日 >= " & CDB.To日付型(d開始日) _
                                      & " AND d.振込み日 <= " & CDB.To日付型(d終了日) & ")"
                End If
                JYOUKEN = JYOUKEN & " GROUP BY d.[状態フラグ],d.[振込み結果],b.[金融機関コード] "

                sTempSQL = JYOUKEN
                Kekka = データ抽出(sTempSQL, mobjRecordSet, 180)
                If Kekka Then

                    With Me.mobjRecordSet
                        Do Until .EOF()

                            iRetCode = iRetCode + 1
                            dKyuufuData(iRetCode).支給方法区分 = 2
                            dKyuufuData(iRetCode).状態フラグ = IIf(IsDBNull(.Fields("状態フラグ").Value), 0, .Fields("状態フラグ").Value)
                            dKyuufuData(iRetCode).振込み結果 = IIf(IsDBNull(.Fields("振込み結果").Value), 0, .Fields("振込み結果").Value)
                            dKyuufuData(iRetCode).金融機関コード = CDB.NullToSpace(.Fields("金融機関コード").Value).ToString
                            dKyuufuData(iRetCode).支店コード = ""
                            dKyuufuData(iRetCode).振込件数 = IIf(IsDBNull(.Fields("件数").Value), 0, .Fields("件数").Value)
                            dKyuufuData(iRetCode).振込金額 = IIf(IsDBNull(.Fields("金額").Value), 0, .Fields("金額").Value)

                            .MoveNext()
                        Loop
                    End With

                End If
                If Kekka = False Or iRetCode = -1 Then

                    If Me.chk1_2.Checked = False Then

                        Kekka = False
                        If iRetCode = -1 Then
                            ErrorMSG = "該当する給付情報がありませんでした"
                        Else
                            ErrorMSG = "給付情報が取得できませんでした"
                        End If
                        Return Kekka
                    End If
                End If
            End If

        End If

        ' Cash: grouped by reception place, and always filtered on 受付日 whatever date basis is
        ' chosen.
        If Me.chk1_2.Checked = True Then

            sTempMsg = ""

            JYOUKEN = ""
            JYOUKEN = JYOUKEN & "SELECT "
            JYOUKEN = JYOUKEN & "d.[状態フラグ],d.[振込み結果],d.[受付場所コード],"
            JYOUKEN = JYOUKEN & "COUNT(d.[世帯コード])AS[件数],SUM(CAST(d.[給付額計] AS bigint))AS[金額]"
            JYOUKEN = JYOUKEN & " FROM 定額給付情報 d INNER JOIN 振込情報 b "
            JYOUKEN = JYOUKEN & " ON d.[種別コード]=b.[種別コード] AND d.[国籍区分]=b.[国籍区分] AND d.[世帯コード]=b.[世帯コード] "
            JYOUKEN = JYOUKEN & " WHERE b.[支給方法区分]='3' "
            JYOUKEN = JYOUKEN & " AND (d.[状態フラグ]>5 AND d.[状態フラグ]<9) "
            JYOUKEN = JYOUKEN & " AND (d.[種別コード] = " & gSystemMode & ")"
            JYOUKEN = JYOUKEN & " AND (b.削除フラグ = 0)"
            JYOUKEN = JYOUKEN & " AND (" & sWhere & sWhere2 & ")"
            If Me.dPlace <> "00" Then
                JYOUKEN = JYOUKEN & " AND d.[受付場所コード] = " & dPlace
            End If

            ' sTempMsg only collects the final SQL here; the date condition and GROUP BY are
            ' appended after the shared conditions.
            sTempMsg = sTempMsg & JYOUKEN
            sTempMsg = sTempMsg & " AND (d.受付日 >= " & CDB.To日付型(d開始日) _
                                & " AND d.受付日 <= " & CDB.To日付型(d終了日) & ")"
            sTempMsg = sTempMsg & " GROUP BY d.[状態フラグ],d.[振込み結果],d.[受付場所コード] "

            Kekka = データ抽出(sTempMsg, mobjRecordSet, 180)

            If Kekka Then
                With Me.mobjRecordSet
                    Do Until .EOF()

                        iRetCode = iRetCode + 1
                        dKyuufuData(iRetCode).支給方法区分 = 3
                        dKyuufuData(iRetCode).状態フラグ = IIf(IsDBNull(.Fields("状態フラグ").Value), 0, .Fields("状態フラグ").Value)
                        dKyuufuData(iRetCode).振込み結果 = IIf(IsDBNull(.Fields("振込み結果").Value), 0, .Fields("振込み結果").Value)
                        dKyuufuData(iRetCode).支店コード = CDB.NullToSpace(.Fields("受付場所コード").Value).ToString()
                        dKyuufuData(iRetCode).振込件数 = IIf(IsDBNull(.Fields("件数").Value), 0, .Fields("件数").Value)
                        dKyuufuData(iRetCode).振込金額 = IIf(IsDBNull(.Fields("金額").Value), 0, .Fields("金額").Value)

                        .MoveNext()
                    Loop
                End With

            End If
            ' iRetCode counts rows from every section, so an empty cash result ends the run only
            ' when no section returned a row. A query error always ends it.
            If Kekka = False Or iRetCode = -1 Then

                Kekka = False
                If iRetCode = -1 Then
                    ErrorMSG = "該当する給付情報がありませんでした"
                Else
                    ErrorMSG = "給付情報が取得できませんでした"
                End If

                Return Kekka
            End If

        End If

        ' Trims the array to the rows actually read.
        ReDim Preserve dKyuufuData(iRetCode)

        Return Kekka

    End Function

    ''' <summary>
    ''' Merges the aggregates onto the display rows by scanning every dKyuufuData row for each
    ''' dPrintData row. Method 1 matches on method, bank and branch; method 2 on the method alone;
    ''' method 3 on the place code. Method-0 blank entries match nothing and stay at zero. Every
    ''' match adds to 口座登録. State 7 also adds to データ作成 (methods 1 and 2 only), and state 8 adds to
    ''' 振込ＯＫ when the result is 0 and to 振込ＮＧ otherwise.
    ''' </summary>
    Private Sub SetPrintData()

        ' Same bound as dFuriData, so each display row keeps its index and print order.
        ReDim dPrintData(UBound(dFuriData))

        Dim ix As Long, iy As Long

        For ix = 0 To UBound(dFuriData)

            dPrintData(ix).支給方法区分 = dFuriData(ix).支給方法区分
            dPrintData(ix).金融機関コード = dFuriData(ix).金融機関コード
            dPrintData(ix).支店コード = dFuriData(ix).支店コード

            dPrintData(ix).金融機関名 = dFuriData(ix).銀行名
            dPrintData(ix).支店名 = dFuriData(ix).支店名

        Next

        ' Every total starts at zero and is only ever added to in the inner loop.
        For ix = 0 To UBound(dPrintData)
            dPrintData(ix).口座登録件数 = 0
            dPrintData(ix).口座登録金額 = 0
            dPrintData(ix).データ作成件数 = 0
            dPrintData(ix).データ作成金額 = 0
            dPrintData(ix).振込ＯＫ件数 = 0
            dPrintData(ix).振込ＯＫ金額 = 0
            dPrintData(ix).振込ＮＧ件数 = 0
            dPrintData(ix).振込ＮＧ金額 = 0
            For iy = 0 To UBound(dKyuufuData)

                If dPrintData(ix).支給方法区分 = dKyuufuData(iy).支給方法区分 Then

                    If dPrintData(ix).支給方法区分 = 1 Then

                        If dKyuufuData(iy).金融機関コード = dPrintData(ix).金融機関コード And _
                           dKyuufuData(iy).支店コード = dPrintData(ix).支店コード Then

                            ' Example: one branch with aggregates (state 6, 3 cases, 30000),
                            ' (state 7, 2, 20000), (state 8 result 0, 4, 40000) and (state 8
                            ' result 1, 1, 10000) gives 口座登録 10 and 100000, データ作成 2 and 20000, OK
                            ' 4 and 40000, and NG 1 and 10000.
                            dPrintData(ix).口座登録件数 += dKyuufuData(iy).振込件数
                            dPrintData(ix).口座登録金額 += dKyuufuData(iy).振込金額

                            '状態が口座情報が整っている分
                            If dKyuufuData(iy).状態フラグ = 7 Then
                                dPrintData(ix).データ作成件数 += dKyuufuData(iy).振込件数
                                dPrintData(ix).データ作成金額 += dKyuufuData(iy).振込金額
                            End If

                            '状態が振込済み
                            If dKyuufuData(iy).状態フラグ = 8 Then
                                If dKyuufuData(iy).振込み結果 = 0 Then
                                    dPrintData(ix).振込ＯＫ件数 += dKyuufuData(iy).振込件数
                                    dPrintData(ix).振込ＯＫ金額 += dKyuufuData(iy).振込金額
                                Else
                                    dPrintData(ix).振込ＮＧ件数 += dKyuufuData(iy).振込件数
                                    dPrintData(ix).振込ＮＧ金額 += dKyuufuData(iy).振込金額
                                End If
                            End If

                        End If

                    ElseIf dPrintData(ix).支給方法区分 = 2 Then
                        ' All method-2 aggregates carry a blank branch, so they all add to the
                        ' single fixed-bank entry.
                        dPrintData(ix).口座登録件数 += dKyuufuData(iy).振込件数
                        dPrintData(ix).口座登録金額 += dKyuufuData(iy).振込金額

                        '状態が口座情報が整っている分
                        If dKyuufuData(iy).状態フラグ = 7 Then
                            dPrintData(ix).データ作成件数 += dKyuufuData(iy).振込件数
                            dPrintData(ix).データ作成金額 += dKyuufuData(iy).振込金額
                        End If

                        '状態が振込済み
                        If dKyuufuData(iy).状態フラグ = 8 Then
                            If dKyuufuData(iy).振込み結果 = 0 Then
                                dPrintData(ix).振込ＯＫ件数 += dKyuufuData(iy).振込件数
                                dPrintData(ix).振込ＯＫ金額 += dKyuufuData(iy).振込金額
                            Else
                                dPrintData(ix).振込ＮＧ件数 += dKyuufuData(iy).振込件数
                                dPrintData(ix).振込ＮＧ金額 += dKyuufuData(iy).振込金額
                            End If
                        End If

                    ElseIf dPrintData(ix).支給方法区分 = 3 Then
                        ' Cash rows match on the place code stored in 支店コード. State 7 is not
                        ' counted separately for them, so it adds only to 口座登録.
                        If dKyuufuData(iy).支店コード = dPrintData(ix).支店コード Then

                            dPrintData(ix).口座登録件数 += dKyuufuData(iy).振込件数
                            dPrintData(ix).口座登録金額 += dKyuufuData(iy).振込金額

                            '状態が振込済み
                            If dKyuufuData(iy).状態フラグ = 8 Then
                                If dKyuufuData(iy).振込み結果 = 0 Then
                                    dPrintData(ix).振込ＯＫ件数 += dKyuufuData(iy).振込件数
                                    dPrintData(ix).振込ＯＫ金額 += dKyuufuData(iy).振込金額
                                Else
                                    dPrintData(ix).振込ＮＧ件数 += dKyuufuData(iy).振込件数
                                    dPrintData(ix).振込ＮＧ金額 += dKyuufuData(iy).振込金額
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens a save dialog with a default file name for the current report kind (dPrint) in the
    ''' configured Excel folder. The copy itself happens in SaveDlg_FileOk, which runs only when the
    ''' user confirms a name.
    ''' </summary>
    Private Sub SaveData()

        On Error GoTo PException

        If dPrint = 0 Then
            SaveDlg.FileName = "支給状況総括.xls"
        Else
            SaveDlg.FileName = "支給状況明細.xls"
        End If
        SaveDlg.RestoreDirectory = True
        SaveDlg.Filter = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"
        SaveDlg.InitialDirectory = gobjIni情報.ExcelFolder
        ' ShowDialog is modal, so dTempName still points to the file just built when FileOk fires.
        SaveDlg.ShowDialog()

' An error while preparing the dialog simply ends the method without a message.
PException:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies the generated workbook to the chosen path and confirms; FileOk is raised before the
    ''' dialog closes.
    ''' </summary>
    Private Sub SaveDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveDlg.FileOk

        FileCopy(dTempName, SaveDlg.FileName)
        ShowInformationMessage("ﾌｧｲﾙを保存しました", "ﾌｧｲﾙ保存")

    End Sub

    ''' <summary>
    ''' Opens the generated workbook in Excel through interop and prints it (pView 0) or previews it
    ''' (pView 1). It then closes the book with changes saved and releases every COM object so the
    ''' Excel process can end.
    ''' </summary>
    Private Sub PrintData(ByVal pView As Integer, Optional ByVal pBook As Boolean = False)

        On Error GoTo PError3

        Dim gobjExcel As Microsoft.Office.Interop.Excel.Application           'アプリケーション
        Dim gobjBooks As Microsoft.Office.Interop.Excel.Workbooks             '全ブック
        Dim gobjBook As Microsoft.Office.Interop.Excel.Workbook               '作業ブック
        Dim gobjSheets As Microsoft.Office.Interop.Excel.Sheets               '全シート
        Dim gobjSheet As Microsoft.Office.Interop.Excel.Worksheet             '作業シート

        gobjExcel = New Microsoft.Office.Interop.Excel.ApplicationClass
        gobjBooks = gobjExcel.Workbooks
        gobjBook = gobjBooks.Open(dTempName)
        gobjSheets = gobjBook.Worksheets
        gobjSheet = gobjSheets(1)

        ' Errors before this point go to PError3, which releases and quits Excel and reports them.
        ' Later errors reach PError, which first closes the book and then falls through.
        On Error GoTo PError

        With gobjSheet

            ' Preview makes Excel visible. On OS major version 6, the window is first set to the
            ' Excel minimized and then the maximized state.
            If pView = 1 Then
                If System.Environment.OSVersion.Version.Major = 6 Then
                    gobjExcel.WindowState = -4140
                    gobjExcel.WindowState = -4137
                End If
                gobjExcel.Visible = True
                ' With pBook, the whole book is previewed through PrintOut's preview argument with
                ' one copy and collation. When pBook is False (the default), only the first
                ' worksheet is printed or previewed.
                If pBook Then
                    gobjBook.PrintOut(, , 1, True, , , True)
                Else
                    .PrintPreview()
                End If
            Else
                If pBook Then
                    gobjBook.PrintOut()
                Else
                    .PrintOut()
                End If
            End If

        End With

        ' Closes saving to the temporary file. Sheet, sheets, book and books are released before
        ' Quit, so no child reference keeps the application alive.
        gobjBook.Close(True)
        gobjBooks.Close()

        MRComObject(gobjSheet)
        MRComObject(gobjSheets)
        MRComObject(gobjBook)
        MRComObject(gobjBooks)
        gobjExcel.Quit()
        MRComObject(gobjExcel)

        Exit Sub

' Closing without saving discards partial changes before the shared cleanup below.
PError:
        ' 作業ブックを閉じる
        gobjBook.Close(False)
' MRComObject ignores Nothing and Quit is guarded, so cleanup works however early the failure
' happened. The message names preview or print by pView and carries the error text.
PError3:
        ' アプリケーションを終了させる
        MRComObject(gobjSheet)
        MRComObject(gobjSheets)
        MRComObject(gobjBook)
        MRComObject(gobjBooks)
        If Not gobjExcel Is Nothing Then
            gobjExcel.Quit()
            MRComObject(gobjExcel)
        End If
        If pView = 1 Then
            ShowErrorMessageException("プレビュー時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        Else
            ShowErrorMessageException("印刷時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        End If
    End Sub

    ''' <summary>
    ''' Releases a COM wrapper by calling ReleaseComObject until the returned reference count
    ''' reaches zero. Nothing and non-COM values are skipped, and any error during release is
    ''' swallowed.
    ''' </summary>
    Private Sub MRComObject(ByVal objCom As Object)
        Try
            'オブジェクトがNothing以外でCOMオブジェクトの場合
            If (Not objCom Is Nothing) AndAlso _
                System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                Dim ret As Integer
                'RCWへの参照カウントが0になるまで解放する
                Do
                    ret = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                Loop While (ret > 0)
            End If
        Catch

        Finally
            objCom = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs a query through the shared gobjDB object into the given recordset, with a command
    ''' timeout in seconds (default 60). On failure it copies the object's error text to mstrエラー内容
    ''' for Print to show.
    ''' </summary>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional ByVal intCommandTimeout As Integer = 60) As Boolean
        Dim 結果 As Boolean = False
        Dim objDB As CDB = gobjDB
        結果 = objDB.RsSelect(strSql, objRecordSet, intCommandTimeout)
        If 結果 = False Then
            mstrエラー内容 = objDB.エラー内容
        End If
        objDB = Nothing
        Return 結果
    End Function

    ''' <summary>
    ''' Writes dPrintData into a copy of the summary template. The template is looked up first in
    ''' Xls\custom and then in Xls under the startup folder, copied to PRTTEMP, and filled through
    ''' named cells starting with **. Each entry is written at the **金融機関名 marker row plus its
    ''' offset, and a totals row follows the last entry.
    ''' </summary>
    Private Sub MakePrintData()

        Dim objXls As ExcelCreator.XlsCreator = New ExcelCreator.XlsCreator

        ' Six running totals: indexes 0 and 1 hold the registered count and amount, 2 and 3 the
        ' transfer OK pair, and 4 and 5 the NG pair.
        Dim sngGoukei As Long() = New Long(5) {}
        Dim ix As Integer, iy As Integer
        Dim iBgn As Integer

        Dim sFile As String = System.Windows.Forms.Application.StartupPath()
        Dim TDir As String = sFile & "\PRTTEMP"
        dTempName = TDir & "\支給状況総括表.xls"
        Dim pDir As String = ""

        With objXls

            sFile = sFile & "\Xls\custom\" & "支給状況総括表.xls"

            pDir = ""
            ' Dir returns an empty string when the file does not exist, which is how the custom
            ' and default template locations are tried in order.
            pDir = Dir(sFile, FileAttribute.Normal)

            If pDir = "" Then

                sFile = System.Windows.Forms.Application.StartupPath()
                sFile = sFile & "\Xls\" & "支給状況総括表.xls"

                pDir = ""
                pDir = Dir(sFile, FileAttribute.Normal)
            End If

            If pDir = "" Then

                ShowErrorMessageCommon("印刷ﾃﾞｰﾀ用ファイルを取得できません。", "印刷", MessageBoxIcon.Error)
                dTempName = ""
                Exit Sub
            End If

            FileCopy(sFile, dTempName)

            ' From here on, any error is reported and the workbook is closed.
            On Error GoTo PError

            .OpenBook(dTempName, "")
            ' 着地 receives the position of the **金融機関名 marker; its Height is used as the first data
            ' row, and each later entry adds its offset.
            Dim 着地 As Size

            '２行目
            着地 = .GetVarNamePos("**金融機関名", 0)

            ' Header cells: document title from the mode, the period in era format, and a list of
            ' the checked status boxes separated by full-width spaces.
            .Cell("**タイトル").Str = Me.ModeDocumentText
            .Cell("**期間").Str = C日付.和暦変換(d開始日, "gy年M月d日") & "～" & C日付.和暦変換(d終了日, "gy年M月d日")

            pDir = ""
            pDir = IIf(chk1_1.Checked, "振込支給　", "") & _
                   IIf(chk1_3.Checked, "オンライン申請　", "") & _
                   IIf(chk1_1_1.Checked, "口座情報入力済み　", "") & _
                   IIf(chk1_1_2.Checked, "振込設定OK　", "") & _
                   IIf(chk1_1_3.Checked, "振込設定NG　", "") & _
                   IIf(chk1_2.Checked, "現金支給", "")
            .Cell("**受付状況").Str = pDir

            .Cell("**支給対象").Str = IIf(chk2_1.Checked, "世帯", "") _
                                & "　" _
                                & IIf(chk2_2.Checked, "外国人登録者", "")

            sngGoukei(0) = 0
            sngGoukei(1) = 0
            sngGoukei(2) = 0
            sngGoukei(3) = 0
            sngGoukei(4) = 0
            sngGoukei(5) = 0

            iBgn = 0

            For ix = 0 To UBound(dPrintData)

                ' Copies the current template row one row down before filling it, so an unfilled
                ' copy always remains below for the next entry or for the totals row.
                .RowCopy(着地.Height + iBgn, 着地.Height + iBgn + 1)

                ' For bank rows, each column pair is shown only when its sub-state box is checked,
                ' while cash rows always show all three pairs. A zero is written as an empty
                ' string so the cell appears blank.
                If dPrintData(ix).支給方法区分 <> 3 Then

                    .Cell("**金融機関名", 0, iBgn).Str = dPrintData(ix).金融機関名

                    .Cell("**支店名", 0, iBgn).Str = dPrintData(ix).支店名

                    .Cell("**入力済件数", 0, iBgn).Attr.Format = "#,###,##0"
                    .Cell("**入力済金額", 0, iBgn).Attr.Format = "#,###,##0"
                    .Cell("**振込ＯＫ件数", 0, iBgn).Attr.Format = "#,###,##0"
                    .Cell("**振込ＯＫ金額", 0, iBgn).Attr.Format = "#,###,##0"
                    .Cell("**振込ＮＧ件数", 0, iBgn).Attr.Format = "#,###,##0"
                    .Cell("**振込ＮＧ金額", 0, iBgn).Attr.Format = "#,###,##0"

                    ' The 入力済 columns show 口座登録 values, which include states 6, 7 and 8; the データ作成
                    ' totals are not printed on this sheet.
                    If Me.chk1_1_1.Checked Or Me.chk1_1_4.Checked Then
                        If dPrintData(ix).口座登録件数 = 0 Then
                            .Cell("**入力済件数", 0, iBgn).Str = ""
                        Else
                            .Cell("**入力済件数", 0, iBgn).Long = dPrintData(ix).口座登録件数
                        End If

                        If dPrintData(ix).口座登録金額 = 0 Then
                            .Cell("**入力済金額", 0, iBgn).Str = ""
                        Else
                            .Cell("**入力済金額", 0, iBgn).Double = dPrintData(ix).口座登録金額
                        End If
                    End If

                    If Me.chk1_1_2.Checked Then
                        If dPrintData(ix).振込ＯＫ件数 = 0 Then
                            .Cell("**振込ＯＫ件数", 0, iBgn).Str = ""
                        Else
                            .Cell("**振込ＯＫ件数", 0, iBgn).Long = dPrintData(ix).振込ＯＫ件数
                        End If

                        If dPrintData(ix).振込ＯＫ金額 = 0 Then
                            .Cell("**振込ＯＫ金額", 0, iBgn).Str = ""
                        Else
                            .Cell("**振込ＯＫ金額", 0, iBgn).Double = dPrintData(ix).振込ＯＫ金額
                        End If
                    End If

                    If Me.chk1_1_3.Checked Then
                        If dPrintData(ix).振込ＮＧ件数 = 0 Then
                            .Cell("**振込ＮＧ件数", 0, iBgn).Str = ""
                        Else
                            .Cell("**振込ＮＧ件数", 0, iBgn).Long = dPrintData(ix).振込ＮＧ件数
                        End If

                        If dPrintData(ix).振込ＮＧ金額 = 0 Then
                            .Cell("**振込ＮＧ金額", 0, iBgn).Str = ""
                        Else
                            .Cell("**振込ＮＧ金額", 0, iBgn).Double = dPrintData(ix).振込ＮＧ金額
                        End If
                    End If

                Else

                    .Cell("**金融機関名", 0, iBgn).Str = dPrintData(ix).金融機関名

                    .Cell("**支店名", 0, iBgn).Str = dPrintData(ix).支店名

                    If dPrintData(ix).口座登録件数 = 0 Then
                        .Cell("**入力済件数", 0, iBgn).Str = ""
                    Else
                        .Cell("**入力済件数", 0, iBgn).Long = dPrintData(ix).口座登録件数
                    End If

                    If dPrintData(ix).口座登録金額 = 0 Then
                        .Cell("**入力済金額", 0, iBgn).Str = ""
                    Else
                        .Cell("**入力済金額", 0, iBgn).Double = dPrintData(ix).口座登録金額
                    End If

                    If dPrintData(ix).振込ＯＫ件数 = 0 Then
                        .Cell("**振込ＯＫ件数", 0, iBgn).Str = ""
                    Else
                        .Cell("**振込ＯＫ件数", 0, iBgn).Long = dPrintData(ix).振込ＯＫ件数
                    End If

                    If dPrintData(ix).振込ＯＫ金額 = 0 Then
                        .Cell("**振込ＯＫ金額", 0, iBgn).Str = ""
                    Else
                        .Cell("**振込ＯＫ金額", 0, iBgn).Double = dPrintData(ix).振込ＯＫ金額
                    End If

                    If dPrintData(ix).振込ＮＧ件数 = 0 Then
                        .Cell("**振込ＮＧ件数", 0, iBgn).Str = ""
                    Else
                        .Cell("**振込ＮＧ件数", 0, iBgn).Long = dPrintData(ix).振込ＮＧ件数
                    End If

                    If dPrintData(ix).振込ＮＧ金額 = 0 Then
                        .Cell("**振込ＮＧ金額", 0, iBgn).Str = ""
                    Else
                        .Cell("**振込ＮＧ金額", 0, iBgn).Double = dPrintData(ix).振込ＮＧ金額
                    End If


                End If

                ' Rows with no registered, OK or NG count get zero height. This hides the blank
                ' separator entries and any branch with nothing in the period.
                If dPrintData(ix).口座登録件数 = 0 And _
                    dPrintData(ix).振込ＯＫ件数 = 0 And _
                    dPrintData(ix).振込ＮＧ件数 = 0 Then

                    .Cell("**金融機関名", 0, iBgn).RowHeight = 0

                End If
                ' Totals follow the same visibility rules as the cells, so the totals row sums
                ' only the figures that are shown.
                If dPrintData(ix).支給方法区分 <> 3 Then
                    If Me.chk1_1_1.Checked Or Me.chk1_1_4.Checked Then
                        sngGoukei(0) = sngGoukei(0) + dPrintData(ix).口座登録件数
                        sngGoukei(1) = sngGoukei(1) + dPrintData(ix).口座登録金額
                    End If

                    If Me.chk1_1_2.Checked Then
                        sngGoukei(2) = sngGoukei(2) + dPrintData(ix).振込ＯＫ件数
                        sngGoukei(3) = sngGoukei(3) + dPrintData(ix).振込ＯＫ金額
                    End If
                    If Me.chk1_1_3.Checked Then
                        sngGoukei(4) = sngGoukei(4) + dPrintData(ix).振込ＮＧ件数
                        sngGoukei(5) = sngGoukei(5) + dPrintData(ix).振込ＮＧ金額
                    End If
                Else

                    sngGoukei(0) = sngGoukei(0) + dPrintData(ix).口座登録件数
                    sngGoukei(1) = sngGoukei(1) + dPrintData(ix).口座登録金額

                    sngGoukei(2) = sngGoukei(2) + dPrintData(ix).振込ＯＫ件数
                    sngGoukei(3) = sngGoukei(3) + dPrintData(ix).振込ＯＫ金額

                    sngGoukei(4) = sngGoukei(4) + dPrintData(ix).振込ＮＧ件数
                    sngGoukei(5) = sngGoukei(5) + dPrintData(ix).振込ＮＧ金額
                End If

                ' After the last entry, the totals row goes one row below it, into the copy
                ' RowCopy left unfilled.
                If ix = UBound(dPrintData) Then

                    .Cell("**金融機関名", 0, iBgn + 1).Str = "合　　　　計"

                    .Cell("**入力済件数", 0, iBgn + 1).Attr.Format = "#,###,##0"
                    .Cell("**入力済金額", 0, iBgn + 1).Attr.Format = "#,###,##0"
                    .Cell("**振込ＯＫ件数", 0, iBgn + 1).Attr.Format = "#,###,##0"
                    .Cell("**振込ＯＫ金額", 0, iBgn + 1).Attr.Format = "#,###,##0"
                    .Cell("**振込ＮＧ件数", 0, iBgn + 1).Attr.Format = "#,###,##0"
                    .Cell("**振込ＮＧ金額", 0, iBgn + 1).Attr.Format = "#,###,##0"

                    If sngGoukei(0) = 0 Then
                        .Cell("**入力済件数", 0, iBgn + 1).Str = ""
                    Else
                        .Cell("**入力済件数", 0, iBgn + 1).Long = sngGoukei(0)
                    End If
                    If sngGoukei(1) = 0 Then
                        .Cell("**入力済金額", 0, iBgn + 1).Str = ""
                    Else
                        .Cell("**入力済金額", 0, iBgn + 1).Double = sngGoukei(1)
                    End If

                    If sngGoukei(2) = 0 Then
                        .Cell("**振込ＯＫ件数", 0, iBgn + 1).Str = ""
                    Else
                        .Cell("**振込ＯＫ件数", 0, iBgn + 1).Long = sngGoukei(2)
                    End If
                    If sngGoukei(3) = 0 Then
                        .Cell("**振込ＯＫ金額", 0, iBgn + 1).Str = ""
                    Else
                        .Cell("**振込ＯＫ金額", 0, iBgn + 1).Double = sngGoukei(3)
                    End If

                    If sngGoukei(4) = 0 Then
                        .Cell("**振込ＮＧ件数", 0, iBgn + 1).Str = ""
                    Else
                        .Cell("**振込ＮＧ件数", 0, iBgn + 1).Long = sngGoukei(4)
                    End If

                    If sngGoukei(5) = 0 Then
                        .Cell("**振込ＮＧ金額", 0, iBgn + 1).Str = ""
                    Else
                        .Cell("**振込ＮＧ金額", 0, iBgn + 1).Double = sngGoukei(5)
                    End If

                End If

                iBgn = iBgn + 1

            Next

            ' CloseBook(True) saves the filled copy at dTempName for PrintData or SaveData.
            .CloseBook(True)
            .Dispose()
            objXls = Nothing

        End With
        Exit Sub

PError:
        ' Shows the error and clears dTempName so Print stops. On Error GoTo -1 then clears the
        ' active error so Resume Next takes effect during the best-effort close.
        ShowErrorMessageException("印刷用ファイルの作成時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        dTempName = ""
        On Error GoTo -1
        On Error Resume Next
        objXls.CloseBook(False)
        objXls.Dispose()
        objXls = Nothing

    End Sub

    ''' <summary>
    ''' Writes dPrintDataMeisai into a copy of the detail template, found the same way as the
    ''' summary's. Each column is written only when the template has the matching ** name
    ''' (VarCheck), so a custom template may omit columns. One row per household goes below the
    ''' marker row, and the optional count and amount totals go to their own named cells.
    ''' </summary>
    Private Sub MakePrintDataMeisai()
        Dim objXls As ExcelCreator.XlsCreator = New ExcelCreator.XlsCreator

        Dim ix As Integer
        Dim iBgn As Integer
        Dim iGoukei As Long = 0

        Dim sFile As String = System.Windows.Forms.Application.StartupPath()
        Dim TDir As String = sFile & "\PRTTEMP"
        dTempName = TDir & "\支給状況明細表.xls"
        Dim pDir As String = ""
        Dim tFileName As String

        With objXls

            sFile = sFile & "\Xls\custom\" & "支給状況明細表.xls"

            tFileName = sFile
            pDir = ""
            pDir = Dir(tFileName, FileAttribute.Normal)

            If pDir = "" Then

                sFile = System.Windows.Forms.Application.StartupPath()
                sFile = sFile & "\Xls\" & "支給状況明細表.xls"
                tFileName = sFile
                pDir = ""
                pDir = Dir(tFileName, FileAttribute.Normal)
            End If

            If pDir = "" Then

                ShowErrorMessageCommon("印刷ﾃﾞｰﾀ用ファイルを取得できません。", "印刷", MessageBoxIcon.Error)
                dTempName = ""
                Exit Sub
            End If

            FileCopy(sFile, dTempName)

            On Error GoTo PError

            .OpenBook(dTempName, "")
            Dim 着地 As Size

            '２行目
            着地 = .GetVarNamePos("**金融機関名", 0)

            .Cell("**タイトル").Str = Me.ModeDocumentText

            .Cell("**期間").Str = C日付.和暦変換(d開始日, "gy年M月d日") & "～" & C日付.和暦変換(d終了日, "gy年M月d日")

            ' The place name comes from the array parallel to the combo, using the same index
            ' Print used for dPlace.
            .Cell("**受付場所").Str = d受付場所名(Me.cmb受付場所.SelectedIndex)

            pDir = ""
            pDir = IIf(chk1_1.Checked, "振込支給　", "") & _
                   IIf(chk1_3.Checked, "オンライン申請　", "") & _
                   IIf(chk1_1_1.Checked, "口座情報入力済み　", "") & _
                   IIf(chk1_1_2.Checked, "振込設定OK　", "") & _
                   IIf(chk1_1_3.Checked, "振込設定NG　", "") & _
                   IIf(chk1_2.Checked, "現金支給", "")
            .Cell("**受付状況").Str = pDir

            .Cell("**支給対象").Str = IIf(chk2_1.Checked, "世帯", "") _
                                & "　" _
                                & IIf(chk2_2.Checked, "外国人登録者", "")

            If .VarCheck("**件数") Then
                ' The count is UBound plus one because GetPrintDataMeisai trimmed the array to the
                ' rows read.
                .Cell("**件数").Value = UBound(dPrintDataMeisai) + 1
            End If

            For ix = 0 To UBound(dPrintDataMeisai)

                .RowCopy(着地.Height + ix, 着地.Height + ix + 1)

                If .VarCheck("**連番") Then
                    .Cell("**連番", 0, ix).Value = ix + 1
                End If

                If .VarCheck("**金融機関名") Then
                    .Cell("**金融機関名", 0, ix).Str = dPrintDataMeisai(ix).金融機関名
                End If

                If .VarCheck("**代表者番号") Then
                    ' 代表者番号 is zero-padded to ten digits; for example, 4567 becomes 0000004567.
                    .Cell("**代表者番号", 0, ix).Str = dPrintDataMeisai(ix).代表者番号.ToString("0000000000")
                End If
                If .VarCheck("**世帯コード") Then
                    .Cell("**世帯コード", 0, ix).Str = dPrintDataMeisai(ix).世帯コード
                End If

                If .VarCheck("**支店名") Then
                    .Cell("**支店名", 0, ix).Str = dPrintDataMeisai(ix).支店名
                End If

                If .VarCheck("**カナ氏名") Then
                    .Cell("**カナ氏名", 0, ix).Str = dPrintDataMeisai(ix).カナ氏名
                End If

                If .VarCheck("**科目") Then
                    .Cell("**科目", 0, ix).Str = dPrintDataMeisai(ix).口座種目
                End If

                If .VarCheck("**口座番号") Then
                    .Cell("**口座番号", 0, ix).Str = dPrintDataMeisai(ix).口座番号
                End If

                If .VarCheck("**支給方法") Then
                    .Cell("**支給方法", 0, ix).Str = dPrintDataMeisai(ix).支給方法
                End If

                If .VarCheck("**支給額") Then
                    ' The amount total grows only when the template has the amount column, so
                    ' **支給額合計 always equals the sum of the printed amounts.
                    .Cell("**支給額", 0, ix).Value = dPrintDataMeisai(ix).給付額計
                    iGoukei = iGoukei + dPrintDataMeisai(ix).給付額計
                End If

                If .VarCheck("**漢字氏名") Then
                    .Cell("**漢字氏名", 0, ix).Str = dPrintDataMeisai(ix).氏名
                End If

                If .VarCheck("**カナ氏名2") Then
                    .Cell("**カナ氏名2", 0, ix).Str = dPrintDataMeisai(ix).カナ氏名2
                End If

                ' The default Date value marks a date that was DBNull in the query, and such cells
                ' stay blank.
                If dPrintDataMeisai(ix).口座情報登録日 <> #12:00:00 AM# Then
                    If .VarCheck("**入力日") Then
                        .Cell("**入力日", 0, ix).Str = C日付.和暦変換(dPrintDataMeisai(ix).口座情報登録日, "gy.MM.dd", 1)
                    End If
                End If

                If dPrintDataMeisai(ix).振込み日 <> #12:00:00 AM# Then
                    If .VarCheck("**振込予定") Then
                        .Cell("**振込予定", 0, ix).Str = C日付.和暦変換(dPrintDataMeisai(ix).振込み日, "gy.MM.dd", 1)
                    End If
                End If


                If .VarCheck("**住所") Then
                    .Cell("**住所", 0, ix).Str = dPrintDataMeisai(ix).住所
                End If

                If .VarCheck("**支給番号") Then
                    .Cell("**支給番号", 0, ix).Str = dPrintDataMeisai(ix).支給番号
                End If

            Next

            If .VarCheck("**支給額合計") Then
                .Cell("**支給額合計").Value = iGoukei
            End If

            ' Saves the filled copy at dTempName for the caller.
            .CloseBook(True)
            .Dispose()
            objXls = Nothing

        End With
        Exit Sub

PError:
        ' Same recovery as in MakePrintData: message, empty dTempName, then a best-effort close
        ' that ignores further errors.
        ShowErrorMessageException("印刷用ファイルの作成時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        dTempName = ""
        On Error GoTo -1
        On Error Resume Next
        objXls.CloseBook(False)
        objXls.Dispose()
        objXls = Nothing

    End Sub

    ''' <summary>
    ''' Reads one record per household for the detail sheet. Up to three queries (other banks, fixed
    ''' bank, cash) each append to dPrintDataMeisai. Each joins 定額給付情報 and 振込情報 in the reception
    ''' database with 個人情報 in the recipient database on バーコード and 代表者番号. The array has 60001
    ''' preallocated slots, and running past them is reported as too many rows. Returns False with
    ''' ErrorMSG set on a query failure, on no rows, or on overflow.
    ''' </summary>
    Private Function GetPrintDataMeisai() As Boolean
        Dim Kekka As Boolean = False
        Dim iRetCode As Integer
        Dim sWhere As String
        Dim sWhere2 As String
        Dim sWhere3 As String
        Dim sJoken As String = ""
        Dim sTempMsg As String
        Dim sKouzaShurui As String

        sWhere = ""
        sWhere2 = ""
        sWhere3 = ""
        Me.mstrエラー内容 = String.Empty

        iRetCode = -1

        ReDim dPrintDataMeisai(60000)

        sWhere3 = ""
        ' Same 給付方法 filter as in GetPrintData, here with alias a.
        If Me.chk1_3.Visible Then
            If Me.chk1_3.Checked = True And Me.chk1_1.Checked = False Then
                sWhere3 = "(a.[給付方法]='3')"
            ElseIf Me.chk1_1.Checked = True Then
                sWhere3 = "(a.[給付方法]<>'3')"
            End If
        End If

        Try

            If Me.chk1_1.Checked = True Or Me.chk1_3.Checked = True Then

                If Me.chk3_2.Checked = True Then 'その他金融機関

                    sTempMsg = ""
                    sTempMsg = sTempMsg & "d.[銀行名],d.[支店名],c.[漢字氏名],c.[カナ氏名],b.[口座名義人カナ],a.[給付額計],"
                    sTempMsg = sTempMsg & "c.[現住所１],c.[現住所２],c.[異動先住所１],c.[異動先住所２],c.[送付先住所１],c.[送付先住所２],"
                    sTempMsg = sTempMsg & "b.[口座種類コード],b.[口座番号],a.[口座情報登録日],a.[振込み日],a.[支給番号]"
                    sTempMsg = sTempMsg & ",a.[代表者番号], c.[本世帯コード]"
                    sTempMsg = sTempMsg & " FROM ((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN (" & 受付ＤＢ物理名 & "振込情報 b "
                    sTempMsg = sTempMsg & " INNER JOIN " & 受付ＤＢ物理名 & "銀行マスタ d "
                    ' The numeric codes from 振込情報 are zero-padded to the 4- and 3-character forms
                    ' in 銀行マスタ; for example, bank 5 and branch 12 become '0005' and '012'.
                    sTempMsg = sTempMsg & " ON RIGHT('0000' + CONVERT(VARCHAR(4), b.[金融機関コード]), 4) = d.[銀行コード]"
                    sTempMsg = sTempMsg & " AND RIGHT('000' + CONVERT(VARCHAR(3), b.[支店コード]), 3) = d.[支店コード]) "
                    sTempMsg = sTempMsg & " ON a.[世帯コード] = b.[世帯コード] AND a.[種別コード] = b.[種別コード]"
                    sTempMsg = sTempMsg & " AND a.[国籍区分] = b.[国籍区分]) "
                    sTempMsg = sTempMsg & " INNER JOIN " & 受給者ＤＢ物理名 & "個人情報 c "
                    sTempMsg = sTempMsg & " ON a.[バーコード] = c.[バーコード] AND a.[代表者番号] = c.[個人番号]) "
                    sTempMsg = sTempMsg & " WHERE (a.種別コード = " & gSystemMode & ")"
                    ' The nationality group is written straight into the SQL. Print requires at
                    ' least one box, so the parentheses always contain a condition.
                    sTempMsg = sTempMsg & " AND ("
                    If Me.chk2_1.Checked = True Then
                        sWhere = "(a.国籍区分 = 0)"
                        sTempMsg = sTempMsg & sWhere
                    End If
                    If Me.chk2_2.Checked = True Then
                        If sWhere <> "" Then
                            sTempMsg = sTempMsg & " OR "
                        End If
                        sTempMsg = sTempMsg & "(a.国籍区分 = 1)"
                    End If
                    sTempMsg = sTempMsg & ")"
                    If sWhere3 <> "" Then
                        sTempMsg = sTempMsg & " AND " & sWhere3
                    End If

                    If Me.dPlace <> "00" Then
                        sTempMsg = sTempMsg & " AND a.[受付場所コード] = " & dPlace
                    End If
                    sTempMsg = sTempMsg & " AND (b.削除フラグ = 0)"
                    sTempMsg = sTempMsg & " AND (b.支給方法区分 = 1)"

                    ''起算

                    sJoken = ""
                    sJoken = sJoken & "SELECT "
                    sJoken = sJoken & sTempMsg

                    sJoken = sJoken & " AND ("
                    ' Sub-state boxes map to state conditions joined with OR. 口座情報入力済み is state 5
                    ' with 審査結果 0, or state 6. chk1_1_4 is state 7. OK is state 8 with result 0,
                    ' and NG is state 8 with result 1.
                    If Me.chk1_1_1.Checked = True Then
                        sWhere2 = "(a.状態フラグ = 5 AND a.審査結果 = 0) OR (a.状態フラグ = 6)"
                    End If
                    If Me.chk1_1_4.Checked = True Then
                        If sWhere2 <> "" Then
                            sWhere2 = sWhere2 & " OR "
                        End If
                        sWhere2 = sWhere2 & "(a.状態フラグ = 7)"
                    End If
                    If Me.chk1_1_2.Checked = True Then
                        If sWhere2 <> "" Then
                            sWhere2 = sWhere2 & " OR "
                        End If
                        sWhere2 = sWhere2 & " (a.状態フラグ = 8 AND a.振込み結果 = 0)"
                    End If
                    If Me.chk1_1_3.Checked = True Then
                        If sWhere2 <> "" Then
                            sWhere2 = sWhere2 & " OR "
                        End If
                        sWhere2 = sWhere2 & " (a.状態フラグ = 8 AND a.振込み結果 = 1)"
                    End If

                    sJoken = sJoken & sWhere2 & ")"

                    ' Each date condition opens two parentheses; the closing one for the outer
                    ' pair is appended after the branch.
                    If Me.optType2_1.Checked Then
                        sJoken = sJoken & " AND ((a.受付日 >= " & CDB.To日付型(d開始日) _
                                        & " AND a.受付日 <= " & CDB.To日付型(d終了日) & ")"
                    ElseIf Me.optType2_2.Checked Then
                        sJoken = sJoken & " AND ((a.口座情報登録日 >= " & CDB.To日付型(d開始日) _
                                        & " AND a.口座情報登録日 <= " & CDB.To日付型(d終了日) & ")"
                    ElseIf Me.optType2_3.Checked Then
                        sJoken = sJoken & " AND ((a.振込み日 >= " & CDB.To日付型(d開始日) _
                                        & " AND a.振込み日 <= " & CDB.To日付型(d終了日) & ")"
                    End If
                    sJoken = sJoken & ")"

                    ' Ordered by bank, branch and household, so the sheet lists households grouped
                    ' by branch.
                    sJoken = sJoken & " ORDER BY b.[金融機関コード],b.[支店コード],a.[世帯コード]"

                    ' Uses a one-hour command timeout for this row-level query.
                    Kekka = データ抽出(sJoken, mobjRecordSet, 3600)

                    If Kekka Then

                        With Me.mobjRecordSet

                            Do Until .EOF()

                                ' iRetCode is incremented before the write, so a write past index
                                ' 60000 throws IndexOutOfRangeException, which is caught at the
                                ' end of the Try.
                                iRetCode = iRetCode + 1

                                dPrintDataMeisai(iRetCode).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                                dPrintDataMeisai(iRetCode).代表者番号 = .Fields("代表者番号").Value
                                ' Household code is trimmed and left-padded with zeros to ten
                                ' characters; for example, '123 ' becomes '0000000123'.
                                dPrintDataMeisai(iRetCode).世帯コード = .Fields("本世帯コード").Value.ToString.Trim.PadLeft(10, "0"c)
                                dPrintDataMeisai(iRetCode).金融機関名 = CDB.NullToSpace(.Fields("銀行名").Value).ToString
                                dPrintDataMeisai(iRetCode).支店名 = CDB.NullToSpace(.Fields("支店名").Value).ToString
                                dPrintDataMeisai(iRetCode).氏名 = CDB.NullToSpace(.Fields("漢字氏名").Value).ToString
                                ' カナ氏名2 holds the person's kana from 個人情報, and カナ氏名 holds the
                                ' account holder's kana from 振込情報; the sheet's **カナ氏名 column shows
                                ' the latter.
                                dPrintDataMeisai(iRetCode).カナ氏名2 = CDB.NullToSpace(.Fields("カナ氏名").Value).ToString
                                dPrintDataMeisai(iRetCode).カナ氏名 = CDB.NullToSpace(.Fields("口座名義人カナ").Value).ToString
                                dPrintDataMeisai(iRetCode).給付額計 = IIf(IsDBNull(.Fields("給付額計").Value), 0, .Fields("給付額計").Value)
                                dPrintDataMeisai(iRetCode).支給方法 = "振込"

                                ' Account type codes map '0' to 普, '1' to 当 and '4' to 貯; any
                                ' other or empty code prints blank.
                                sKouzaShurui = CDB.NullToSpace(.Fields("口座種類コード").Value).ToString
                                If sKouzaShurui <> "" Then
                                    If sKouzaShurui = "0" Then
                                        dPrintDataMeisai(iRetCode).口座種目 = "普"
                                    ElseIf sKouzaShurui = "1" Then
                                        dPrintDataMeisai(iRetCode).口座種目 = "当"
                                    ElseIf sKouzaShurui = "4" Then
                                        dPrintDataMeisai(iRetCode).口座種目 = "貯"
                                    Else
                                        dPrintDataMeisai(iRetCode).口座種目 = ""
                                    End If
                                Else
                                    dPrintDataMeisai(iRetCode).口座種目 = ""
                                End If

                                dPrintDataMeisai(iRetCode).口座番号 = CDB.NullToSpace(.Fields("口座番号").Value).ToString
                                ' Missing dates become the default Date value, which
                                ' MakePrintDataMeisai treats as blank.
                                dPrintDataMeisai(iRetCode).口座情報登録日 = IIf(IsDBNull(.Fields("口座情報登録日").Value), #12:00:00 AM#, .Fields("口座情報登録日").Value)
                                dPrintDataMeisai(iRetCode).振込み日 = IIf(IsDBNull(.Fields("振込み日").Value), #12:00:00 AM#, .Fields("振込み日").Value)

                                ' Address priority: 送付先 if its first line is not blank, else 異動先,
                                ' else 現住所. This section joins the two lines with a full-width
                                ' space, while the fixed-bank and cash sections join them
                                ' directly.
                                If CDB.NullToSpace(.Fields("送付先住所１").Value).ToString.Trim <> "" Then
                                    dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("送付先住所１").Value).ToString _
                                                                  & "　" _
                                                                  & CDB.NullToSpace(.Fields("送付先住所２").Value).ToString
                                ElseIf CDB.NullToSpace(.Fields("異動先住所１").Value).ToString.Trim <> "" Then
                                    dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("異動先住所１").Value).ToString _
                                                                  & "　" _
                                                                  & CDB.NullToSpace(.Fields("異動先住所２").Value).ToString
                                Else
                                    dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("現住所１").Value).ToString _
                                                                  & "　" _
                                                                  & CDB.NullToSpace(.Fields("現住所２").Value).ToString
                                End If


                                .MoveNext()
                            Loop

                        End With

                    End If

                    ' A query failure here ends the run at once, even if other sections were
                    ' requested; an empty result does not.
                    If Kekka = False Then
                        ErrorMSG = "給付情報が取得できませんでした"
                        Return Kekka
                    End If

                End If

                If Me.chk3_1.Checked = True Then

                    sJoken = ""
                    sTempMsg = ""

                    sTempMsg = sTempMsg & "d.[銀行名],d.[支店名],c.[漢字氏名],c.[カナ氏名],b.[口座名義人カナ],a.[給付額計],"
                    sTempMsg = sTempMsg & "c.[現住所１],c.[現住所２],c.[異動先住所１],c.[異動先住所２],c.[送付先住所１],c.[送付先住所２],"
                    sTempMsg = sTempMsg & "b.[口座番号],a.[口座情報登録日],a.[振込み日],a.[支給番号]"
                    sTempMsg = sTempMsg & ",a.[代表者番号], c.[本世帯コード]"
                    sTempMsg = sTempMsg & " FROM ((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN (" & 受付ＤＢ物理名 & "振込情報 b "
                    sTempMsg = sTempMsg & " INNER JOIN " & 受付ＤＢ物理名 & "銀行マスタ d "
                    sTempMsg = sTempMsg & " ON RIGHT('0000' + CONVERT(VARCHAR(4), b.[金融機関コード]), 4) = d.[銀行コード] "
                    ' For the fixed bank code with 金融機関区分 '1', the branch key is the 2nd and 3rd
                    ' characters of 支店コード plus '8' when it starts with '1', and '9' otherwise. For
                    ' example, 12345 gives '238' and 23456 gives '349'. All other rows use the
                    ' zero-padded three-digit form.
                    sTempMsg = sTempMsg & "AND (CASE WHEN b.[金融機関コード] = '9900' AND b.金融機関区分 = '1' "
                    sTempMsg = sTempMsg & "THEN SUBSTRING(CONVERT(VARCHAR,b.[支店コード]),2,2) + "
                    sTempMsg = sTempMsg & "(CASE WHEN LEFT(b.[支店コード],1) = '1' THEN '8' ELSE '9' END) "
                    sTempMsg = sTempMsg & "ELSE RIGHT('000' + CONVERT(VARCHAR(3), b.[支店コード]), 3) END) = d.[支店コード] "
                    sTempMsg = sTempMsg & ")"
                    sTempMsg = sTempMsg & " ON a.[世帯コード] = b.[世帯コード] AND a.[種別コード] = b.[種別コード]"
                    sTempMsg = sTempMsg & " AND a.[国籍区分] = b.[国籍区分]) "
                    sTempMsg = sTempMsg & " INNER JOIN " & 受給者ＤＢ物理名 & "個人情報 c "
                    sTempMsg = sTempMsg & " ON a.[バーコード] = c.[バーコード] AND a.[代表者番号] = c.[個人番号]) "
                    sTempMsg = sTempMsg & " WHERE (a.種別コード = " & gSystemMode & ")"
                    sTempMsg = sTempMsg & " AND ("

                    If Me.chk2_1.Checked = True Then
                        sWhere = "(a.国籍区分 = 0)"
                        sTempMsg = sTempMsg & sWhere
                    End If
                    If Me.chk2_2.Checked = True Then
                        If sWhere <> "" Then
                            sTempMsg = sTempMsg & " OR "
                        End If
                        sTempMsg = sTempMsg & "(a.国籍区分 = 1)"
                    End If
                    sTempMsg = sTempMsg & ")"

                    sTempMsg = sTempMsg & " AND (b.削除フラグ = 0)"
                    sTempMsg = sTempMsg & " AND (b.支給方法区分 = 2)"
                    If sWhere3 <> "" Then
                        sTempMsg = sTempMsg & " AND " & sWhere3
                    End If
                    If Me.dPlace <> "00" Then
                        sTempMsg = sTempMsg & " AND a.[受付場所コード] = " & dPlace
                    End If

                    ''起算

                    'ゆうちょ銀行
                    sJoken = ""
                    sJoken = sJoken & "SELECT 0 AS[状態],"
                    sJoken = sJoken & sTempMsg

                    sJoken = sJoken & " AND ("
                    If Me.chk1_1_1.Checked = True Then
                        sWhere2 = "(a.状態フラグ = 5 AND a.審査結果 = 0) OR (a.状態フラグ = 6)"
                    End If
                    If Me.chk1_1_4.Checked = True Then
                        If sWhere2 <> "" Then
                            sWhere2 = sWhere2 & " OR "
                        End If
                        sWhere2 = sWhere2 & "(a.状態フラグ = 7)"
                    End If
                    If Me.chk1_1_2.Checked = True Then
                        If sWhere2 <> "" Then
                            sWhere2 = sWhere2 & " OR "
                        End If
                        sWhere2 = sWhere2 & " (a.状態フラグ = 8 AND a.振込み結果 = 0)"
                    End If
                    If Me.chk1_1_3.Checked = True Then
                        If sWhere2 <> "" Then
                            sWhere2 = sWhere2 & " OR "
                        End If
                        sWhere2 = sWhere2 & " (a.状態フラグ = 8 AND a.振込み結果 = 1)"
                    End If

                    sJoken = sJoken & sWhere2 & ")"
                    If Me.optType2_1.Checked Then
                        sJoken = sJoken & " AND ((a.受付日 >= " & CDB.To日付型(d開始日) _
                                        & " AND a.受付日 <= " & CDB.To日付型(d終了日) & ")"
                    ElseIf Me.optType2_2.Checked Then
                        sJoken = sJoken & " AND ((a.口座情報登録日 >= " & CDB.To日付型(d開始日) _
                                        & " AND a.口座情報登録日 <= " & CDB.To日付型(d終了日) & ")"
                    ElseIf Me.optType2_3.Checked Then
                        sJoken = sJoken & " AND ((a.振込み日 >= " & CDB.To日付型(d開始日) _
                                        & " AND a.振込み日 <= " & CDB.To日付型(d終了日) & ")"
                    End If
                    sJoken = sJoken & ")"

                    ' Fixed-bank and cash rows are ordered by household code only.
                    sJoken = sJoken & " ORDER BY a.[世帯コード]"

                    Kekka = データ抽出(sJoken, mobjRecordSet, 3600)

                    If Kekka Then

                        With Me.mobjRecordSet

                            Do Until .EOF()

                                iRetCode = iRetCode + 1

                                dPrintDataMeisai(iRetCode).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                                dPrintDataMeisai(iRetCode).代表者番号 = .Fields("代表者番号").Value
                                dPrintDataMeisai(iRetCode).世帯コード = .Fields("本世帯コード").Value.ToString.Trim.PadLeft(10, "0"c)
                                dPrintDataMeisai(iRetCode).金融機関名 = CDB.NullToSpace(.Fields("銀行名").Value).ToString
                                dPrintDataMeisai(iRetCode).支店名 = CDB.NullToSpace(.Fields("支店名").Value).ToString
                                dPrintDataMeisai(iRetCode).氏名 = CDB.NullToSpace(.Fields("漢字氏名").Value).ToString
                                dPrintDataMeisai(iRetCode).カナ氏名2 = CDB.NullToSpace(.Fields("カナ氏名").Value).ToString
                                dPrintDataMeisai(iRetCode).カナ氏名 = CDB.NullToSpace(.Fields("口座名義人カナ").Value).ToString
                                dPrintDataMeisai(iRetCode).給付額計 = IIf(IsDBNull(.Fields("給付額計").Value), 0, .Fields("給付額計").Value)
                                dPrintDataMeisai(iRetCode).支給方法 = "振込"
                                ' 口座種目 is printed as a dash for every fixed-bank row, since no
                                ' 口座種類コード is selected in this query.
                                dPrintDataMeisai(iRetCode).口座種目 = "－"
                                dPrintDataMeisai(iRetCode).口座番号 = CDB.NullToSpace(.Fields("口座番号").Value).ToString
                                dPrintDataMeisai(iRetCode).口座情報登録日 = IIf(IsDBNull(.Fields("口座情報登録日").Value), #12:00:00 AM#, .Fields("口座情報登録日").Value)
                                dPrintDataMeisai(iRetCode).振込み日 = IIf(IsDBNull(.Fields("振込み日").Value), #12:00:00 AM#, .Fields("振込み日").Value)

                                If CDB.NullToSpace(.Fields("送付先住所１").Value).ToString.Trim <> "" Then
                                    dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("送付先住所１").Value).ToString _
                                                                  & CDB.NullToSpace(.Fields("送付先住所２").Value).ToString
                                ElseIf CDB.NullToSpace(.Fields("異動先住所１").Value).ToString.Trim <> "" Then
                                    dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("異動先住所１").Value).ToString _
                                                                  & CDB.NullToSpace(.Fields("異動先住所２").Value).ToString
                                Else
                                    dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("現住所１").Value).ToString _
                                                                  & CDB.NullToSpace(.Fields("現住所２").Value).ToString
                                End If

                                .MoveNext()
                            Loop
                        End With

                    Else
                        ErrorMSG = "給付情報が取得できませんでした"
                        Return Kekka
                    End If

                End If

            End If

            ' Cash: the 項目名 join supplies the reception-place name, which is stored in 金融機関名 so it
            ' prints in the bank column; the account fields are dashes.
            If Me.chk1_2.Checked = True Then

                sJoken = ""
                sTempMsg = ""

                sTempMsg = sTempMsg & "c.[漢字氏名],c.[カナ氏名],a.[給付額計],"
                sTempMsg = sTempMsg & "c.[現住所１],c.[現住所２],c.[異動先住所１],c.[異動先住所２],c.[送付先住所１],c.[送付先住所２],"
                sTempMsg = sTempMsg & "d.[翻訳１]AS[受付場所],a.[口座情報登録日],a.[振込み日],a.[支給番号]"
                sTempMsg = sTempMsg & ",a.[代表者番号], c.[本世帯コード]"
                sTempMsg = sTempMsg & " FROM ((" & 受付ＤＢ物理名 & "定額給付情報 a INNER JOIN " & 受付ＤＢ物理名 & "振込情報 b "
                sTempMsg = sTempMsg & " ON a.[世帯コード] = b.[世帯コード] AND a.[種別コード] = b.[種別コード]"
                sTempMsg = sTempMsg & " AND a.[国籍区分] = b.[国籍区分]) "
                sTempMsg = sTempMsg & " INNER JOIN " & 受給者ＤＢ物理名 & "個人情報 c "
                sTempMsg = sTempMsg & " ON  a.[バーコード] = c.[バーコード] AND  a.[代表者番号] = c.[個人番号]) "
                sTempMsg = sTempMsg & " INNER JOIN " & 受付ＤＢ物理名 & "項目名 d "
                sTempMsg = sTempMsg & " ON a.[受付場所コード] = d.[キー１]"
                sTempMsg = sTempMsg & " WHERE (a.種別コード = " & gSystemMode & ")"
                sTempMsg = sTempMsg & " AND ("

                If Me.chk2_1.Checked = True Then
                    sWhere = "(a.国籍区分 = 0)"
                    sTempMsg = sTempMsg & sWhere
                End If
                If Me.chk2_2.Checked = True Then
                    If sWhere <> "" Then
                        sTempMsg = sTempMsg & " OR "
                    End If
                    sTempMsg = sTempMsg & "(a.国籍区分 = 1)"
                End If
                sTempMsg = sTempMsg & ")"

                If Me.dPlace <> "00" Then
                    sTempMsg = sTempMsg & " AND a.[受付場所コード] = " & dPlace
                End If
                sTempMsg = sTempMsg & " AND (b.削除フラグ = 0)"
                sTempMsg = sTempMsg & " AND (b.支給方法区分 = 3)"
                sTempMsg = sTempMsg & " AND (d.項目種別コード = '44')"


                ''起算
                ''現金支給
                sJoken = ""
                sJoken = sJoken & "SELECT 0 AS[状態],"
                sJoken = sJoken & sTempMsg

                ' Cash includes states 5 (with 審査結果 0) through 8 regardless of the sub-state
                ' boxes, and the period always applies to 受付日.
                sJoken = sJoken & " AND ((a.状態フラグ = 5 AND a.審査結果 = 0) OR (a.状態フラグ = 6) OR (a.状態フラグ = 7) OR (a.状態フラグ = 8))"

                sJoken = sJoken & " AND ((a.受付日 >= " & CDB.To日付型(d開始日) _
                                & " AND a.受付日 <= " & CDB.To日付型(d終了日) & "))"

                sJoken = sJoken & " ORDER BY a.[世帯コード]"

                Kekka = データ抽出(sJoken, mobjRecordSet, 3600)

                If Kekka Then

                    With Me.mobjRecordSet

                        Do Until .EOF()

                            iRetCode = iRetCode + 1

                            dPrintDataMeisai(iRetCode).支給番号 = IIf(IsDBNull(.Fields("支給番号").Value), 0, .Fields("支給番号").Value)
                            dPrintDataMeisai(iRetCode).代表者番号 = .Fields("代表者番号").Value
                            dPrintDataMeisai(iRetCode).世帯コード = .Fields("本世帯コード").Value.ToString.Trim.PadLeft(10, "0"c)
                            dPrintDataMeisai(iRetCode).金融機関名 = CDB.NullToSpace(.Fields("受付場所").Value).ToString
                            dPrintDataMeisai(iRetCode).支店名 = ""
                            dPrintDataMeisai(iRetCode).氏名 = CDB.NullToSpace(.Fields("漢字氏名").Value).ToString
                            dPrintDataMeisai(iRetCode).カナ氏名2 = CDB.NullToSpace(.Fields("カナ氏名").Value).ToString
                            dPrintDataMeisai(iRetCode).カナ氏名 = "－"
                            dPrintDataMeisai(iRetCode).給付額計 = IIf(IsDBNull(.Fields("給付額計").Value), 0, .Fields("給付額計").Value)
                            dPrintDataMeisai(iRetCode).支給方法 = "現金"
                            dPrintDataMeisai(iRetCode).口座種目 = "－"
                            dPrintDataMeisai(iRetCode).口座番号 = "－"
                            dPrintDataMeisai(iRetCode).口座情報登録日 = IIf(IsDBNull(.Fields("口座情報登録日").Value), #12:00:00 AM#, .Fields("口座情報登録日").Value)
                            dPrintDataMeisai(iRetCode).振込み日 = IIf(IsDBNull(.Fields("振込み日").Value), #12:00:00 AM#, .Fields("振込み日").Value)

                            If CDB.NullToSpace(.Fields("送付先住所１").Value).ToString.Trim <> "" Then
                                dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("送付先住所１").Value).ToString _
                                                              & CDB.NullToSpace(.Fields("送付先住所２").Value).ToString
                            ElseIf CDB.NullToSpace(.Fields("異動先住所１").Value).ToString.Trim <> "" Then
                                dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("異動先住所１").Value).ToString _
                                                              & CDB.NullToSpace(.Fields("異動先住所２").Value).ToString
                            Else
                                dPrintDataMeisai(iRetCode).住所 = CDB.NullToSpace(.Fields("現住所１").Value).ToString _
                                                              & CDB.NullToSpace(.Fields("現住所２").Value).ToString
                            End If

                            .MoveNext()
                        Loop
                    End With

                Else
                    ErrorMSG = "給付情報が取得できませんでした"
                    Return Kekka
                End If

            End If

        Catch ex As IndexOutOfRangeException
            ' Reached when the 60001 slots overflow; iRetCode has already been incremented to
            ' 60001.
            ErrorMSG = "一度に出力する対象が多すぎます、期間または条件を絞って再度出力してください。"
            Kekka = False
        End Try

        ' Trims to the rows read. After an overflow, iRetCode is 60001, so this grows the bound to
        ' 60001 and the check below also fires. With no rows, it becomes -1, an empty array.
        ReDim Preserve dPrintDataMeisai(iRetCode)

        If iRetCode = -1 Then
            ErrorMSG = "条件に該当する情報がありませんでした"
            Kekka = False
        End If

        ' The bound exceeds 60000 only in the overflow case traced above.
        If UBound(dPrintDataMeisai) > 60000 Then

            ErrorMSG = "一度に出力する対象が多すぎます、期間または条件を絞って再度出力してください。"
            Kekka = False
        End If

        Return Kekka
    End Function

    ''' <summary>
    ''' Sets the nationality captions from the mode text and disables the sub-state and bank boxes
    ''' until transfer or online is checked. It also fills the reception-place combo, defaults both
    ''' dates to today, and shows chk1_3 only for one GOVERNMENT_NAME value.
    ''' </summary>
    Private Sub frm支給状況印刷_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim imeMode As String = String.Empty
        imeMode = ModeDocumentText
        chk2_1.Text = imeMode & "（世帯）"
        chk2_2.Text = imeMode & "（外国人登録者）"

        With Me
            .chk1_1_1.Enabled = False
            .chk1_1_2.Enabled = False
            .chk1_1_3.Enabled = False
            .chk1_1_4.Enabled = False
            .chk3_1.Enabled = False
            .chk3_2.Enabled = False
        End With

        受付場所情報取得()

        ' Index 0 is the all-places entry that 受付場所情報取得 always adds, even when its query fails.
        Me.cmb受付場所.SelectedIndex = 0
        Me.txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        Me.txt日付終了.Text = C日付.和暦変換(Now, "gy年M月d日")

        Select Case GOVERNMENT_NAME

            Case "佐倉市"
                chk1_3.Visible = True
                chk1_3.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' Fills cmb受付場所 and the two parallel arrays from v項目名_受付場所 ordered by key, after a first
    ''' all-places entry with code "00". Each row grows both arrays by one, so array index and combo
    ''' index stay equal. Returns the query result.
    ''' </summary>
    Private Function 受付場所情報取得() As Boolean
        Dim Kekka As Boolean
        Dim rs As ADODB.Recordset = Nothing
        Dim intCnt As Integer

        Kekka = False

        Dim sTempMsg As String = ""

        sTempMsg = sTempMsg & "SELECT"
        sTempMsg = sTempMsg & " キー１"
        sTempMsg = sTempMsg & ",翻訳１"
        sTempMsg = sTempMsg & " FROM"
        sTempMsg = sTempMsg & " v項目名_受付場所"
        sTempMsg = sTempMsg & " ORDER BY キー１"


        Kekka = データ抽出(sTempMsg, rs)

        ReDim d受付場所名(0)
        ReDim d受付場所コード(0)


        cmb受付場所.Items.Add("全庁分")
        d受付場所コード(0) = "00"
        d受付場所名(0) = "全庁分"

        If Kekka Then

            With rs

                Do Until .EOF()

                    ' The next index comes from the current bound; with only the all-places entry,
                    ' UBound is 0, so the first row goes to index 1.
                    intCnt = UBound(d受付場所名) + 1
                    ReDim Preserve d受付場所名(intCnt)
                    ReDim Preserve d受付場所コード(intCnt)

                    cmb受付場所.Items.Add(CDB.NullToSpace(.Fields("翻訳１").Value).ToString)
                    d受付場所コード(intCnt) = CDB.NullToSpace(.Fields("キー１").Value).ToString
                    d受付場所名(intCnt) = CDB.NullToSpace(.Fields("翻訳１").Value).ToString

                    .MoveNext()
                Loop

            End With

        End If

        Return Kekka

    End Function

    ''' <summary>
    ''' The sub-options and bank types apply only to transfer or online and are enabled while either
    ''' box is checked, except 口座情報入力済み under the 振込日 basis. Disabling them does not clear their
    ''' checked state.
    ''' </summary>
    Private Sub chk1_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1_1.CheckedChanged, chk1_3.CheckedChanged

        Dim Kekka As Boolean

        Kekka = (chk1_1.Checked Or Me.chk1_3.Checked)

        With Me
            ' optType2_3_CheckedChanged applies the same enable rule for 口座情報入力済み when the date
            ' basis changes.
            .chk1_1_1.Enabled = Kekka And Not .optType2_3.Checked
            .chk1_1_2.Enabled = Kekka
            .chk1_1_3.Enabled = Kekka
            .chk1_1_4.Enabled = Kekka
            .chk3_1.Enabled = Kekka
            .chk3_2.Enabled = Kekka
        End With

    End Sub

    Protected Overrides Sub SetModeImage()

        ' Applies the colour-mode button images: both calendar buttons get the common back image,
        ' and the four operation buttons get the operate image.
        Dim modeIndex As ColorModeIndex = ColorMode
        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(modeIndex)
        Me.cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.cmdSave.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)

    End Sub

    Private Sub optType2_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optType2_3.CheckedChanged

        ' Under the transfer-date basis, 口座情報入力済み is unchecked as well as disabled, so it adds no
        ' state condition to the detail query and no 入力済 figures to the summary. Leaving that
        ' basis re-enables it only while transfer or online is checked.
        If optType2_3.Checked = True Then
            chk1_1_1.Checked = False
            chk1_1_1.Enabled = False
        Else
            chk1_1_1.Enabled = (chk1_1.Checked Or chk1_3.Checked)
        End If
    End Sub

End Class
