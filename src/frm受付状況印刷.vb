' Prints, previews or saves an Excel list of daily reception-status counts for a chosen date
' range, reception place and target group. Print checks the form and then runs GetPrintData,
' SetPrintData and MakePrintData in that order. GetPrintData runs one UNION query that returns
' rows of 状態, 日付, 件数 and 人数. SetPrintData spreads those rows over one stPRINT_DATA per calendar
' day, and MakePrintData fills a copy of an .xls template through XlsCreator and adds a total row.
' The filled copy at dTempName is then printed or previewed through Excel interop in PrintData, or
' copied to a chosen path by the save dialog. The steps share state only through the form's
' fields, and an empty dTempName after MakePrintData ends the run.
Option Explicit On
Imports ExcelCreator
Imports ADODB
Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop

Public Class frm受付状況印刷
    Inherits frm受付系画面ベース


    ''' <summary>
    ''' Output kind: 0 = print, 1 = preview, 2 = save. Each of the three buttons sets it before
    ''' calling Print, which sends values below 2 to PrintData and the value 2 to SaveData.
    ''' </summary>
    Private dPMode As Integer       'プレビュー，印刷種別
    ''' <summary>
    ''' Index of cmbTaisyou. At 0 (世帯), SetPrintData takes 件数 and the refund queries count
    ''' households. At any other value it takes 人数, and the refund queries count persons joined from
    ''' 個人情報.
    ''' </summary>
    Private dDMode As Integer       '世帯or個人
    ''' <summary>
    ''' Place code used in the SQL filters. "00" adds no place condition, and cAllPlace makes Print
    ''' loop over every other code. Any other code is appended without quotes after [受付場所コード] = .
    ''' </summary>
    Private dPlace As String        '受付場所
    ''' <summary>
    ''' Path of the filled copy of the template. PrintData opens it and SaveDlg_FileOk copies it.
    ''' Every run reuses the same path, so each place's output replaces the previous one, and an
    ''' empty value tells Print to stop.
    ''' </summary>
    Private dTempName As String
    ''' <summary>
    ''' Set by Print from the two target check boxes: 0 for household only, 1 for registered
    ''' foreigners only, 2 when both are checked.
    ''' </summary>
    Private dSikyuu As Integer      '0=世帯,1=個人,2=両方
    Private Const cExcelName As String = "受付状況一覧"
    ''' <summary>
    ''' Message title used for most of the validation and data errors raised by Print.
    ''' </summary>
    Private Const cTitle As String = "受付状況一覧印刷"
    Private Const cAllPlace As String = "ALL"
    ''' <summary>
    ''' Parallel arrays filled by 受付場所情報取得 in the same order as cmb受付場所's items, so the combo's
    ''' SelectedIndex indexes both arrays. Entries 0 and 1 are always the fixed "00" and cAllPlace
    ''' entries.
    ''' </summary>
    Private d受付場所名() As String
    Private d受付場所コード() As String
    ''' <summary>
    ''' Both are filled by GetPrintData on failure. Print shows ErrorMSG alone when mstrエラー内容 is
    ''' empty, which is the no-rows case, and shows both when the database reported a detail.
    ''' </summary>
    Private ErrorMSG As String              'エラーメッセージ用
    Private mstrエラー内容 As String
    ''' <summary>
    ''' One element per row returned by GetPrintData's query. The array is empty, with upper bound
    ''' -1, before any row is appended.
    ''' </summary>
    Private dUketukeData() As st受付状況情報
    ''' <summary>
    ''' One element per calendar day from d開始日 to d終了日 inclusive. SetPrintData builds it and
    ''' MakePrintData reads it.
    ''' </summary>
    Private dPrintData() As stPRINT_DATA
    ''' <summary>
    ''' Parsed from the two date text boxes by Print. SetPrintData walks this range day by day, and
    ''' MakePrintData writes it into the **期間 cell.
    ''' </summary>
    Private d開始日 As Date
    Private d終了日 As Date

    ''' <summary>
    ''' Status codes that each UNION branch in GetPrintData emits as its constant 状態 column;
    ''' SetPrintData matches them to pick the stPRINT_DATA field to fill. Because every branch has
    ''' its own constant, UNION never merges rows from different branches. Values 0 to 10 come from
    ''' single-table queries, 11 to 21 from breakdowns joined to 振込情報, and 31 to 34 are the refund
    ''' statuses.
    ''' </summary>
    Private Enum Col As Integer
        発送済み = 0
        返戻分 = 1
        受付済み = 2
        審査OK = 3
        審査NG = 4
        審査中 = 5
        審査保留 = 6
        口座情報入力済み = 7
        支払通知書発送済み = 8
        振込設定OK = 9
        振込設定NG = 10
        審査OK民間 = 11
        審査OKゆうちょ = 12
        審査OK現金 = 13
        口座登録民間 = 14
        口座登録ゆうちょ = 15
        振込OK民間 = 16
        振込OKゆうちょ = 17
        現金支給 = 18
        オンライン給付済 = 19
        振込NG民間 = 20
        振込NGゆうちょ = 21
        返金対象 = 31
        返金口座登録 = 32
        返金データ作成 = 33
        返金済み = 34
    End Enum
    ''' <summary>
    ''' One printed row: Hiduke is the day, and each Long is that day's count for one status, either
    ''' 件数 or 人数 depending on dDMode. MakePrintData also uses this structure as a running total for
    ''' the 合計 row.
    ''' </summary>
    Private Structure stPRINT_DATA
        Public Hiduke As Date
        Public Hassou As Long
        Public Henrei As Long
        Public Uketuke As Long
        Public SinsaOK As Long
        Public SinsaNG As Long
        Public Kouza As Long
        Public Tuuti As Long
        Public FuriOK As Long
        Public FuriNG As Long
        Public Online As Long
        Public SinsaOKMin As Long
        Public SinsaOKYuu As Long
        Public SinsaOKKin As Long
        Public SinsaOKMi As Long
        Public KouzaMin As Long
        Public KouzaYuu As Long
        Public FuriOKMin As Long
        Public FuriOKYuu As Long
        ''' <summary>
        ''' Filled from rows tagged Col.現金支給 and printed under the **振込設定OK現金 marker.
        ''' </summary>
        Public FuriOKKin As Long
        Public FuriNGMin As Long
        Public FuriNGYuu As Long
        Public HTaisyou As Long
        Public HKouza As Long
        Public HMakedata As Long
        Public HSumi As Long

        Public SinsaChu As Long
        Public SinsaHo As Long
    End Structure
    ''' <summary>
    ''' One query row. 状態 is a Col value and 件数 is the grouped row count. 人数 is Sum(世帯人数), or
    ''' Count(*) for the per-person refund queries.
    ''' </summary>
    Private Structure st受付状況情報
        Public 日付 As Date
        Public 状態 As Integer
        Public 件数 As Long
        Public 人数 As Long
    End Structure


    ''' <summary>
    ''' Prefix of the form &lt;database&gt;.dbo. built from the ini settings. GetPrintData uses it
    ''' to qualify 個人情報 in the recipient database for cross-database joins.
    ''' </summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            受給者ＤＢ物理名 = gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property
    ''' <summary>
    ''' The same three-part prefix, built from the reception database name.
    ''' </summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            受付ＤＢ物理名 = gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property


    ''' <summary>
    ''' Shared handler for both calendar buttons; the sender's name picks the target text box. An OK
    ''' result writes the chosen date back in Japanese-era format (gy年M月d日), which Print later
    ''' parses with C日付.TryParse.
    ''' </summary>
    Private Sub cmdカレンダー_Click(sender As Object, e As System.EventArgs) Handles cmdカレンダー終了.Click, cmdカレンダー開始.Click
        Dim wフォームカレンダー As New frmカレンダー
        Dim wTARGET As TextBox = Nothing
        Dim w日付 As Date = Nothing

        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            wTARGET = txt日付開始
        Else
            wTARGET = txt日付終了
        End If
        ' A current value that parses preselects that day in the dialog. Empty or unparsable text
        ' leaves the dialog at its own default.
        If C日付.TryParse(wTARGET.Text, w日付) Then
            wフォームカレンダー.選択日付 = w日付        '対象の開始日付を現在画面上にセットする
        End If

        If wフォームカレンダー.ShowDialog = Windows.Forms.DialogResult.OK Then
            wTARGET.Text = C日付.和暦変換(wフォームカレンダー.選択日付, "gy年M月d日")
        End If

        ' A form shown with ShowDialog is not disposed on close, so it is disposed here after both
        ' OK and cancel.
        wフォームカレンダー.Dispose()
    End Sub

    ''' <summary>
    ''' Labels the two target check boxes from ModeDocumentText and loads the places, selecting the
    ''' first (the whole-office "00" entry) only if that query succeeded. It fills cmbTaisyou so
    ''' that index 0 is household and 1 is individual, and sets both dates to today.
    ''' </summary>
    Private Sub frm受付状況印刷_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim wModeDocumentText As String = String.Empty

        wModeDocumentText = ModeDocumentText
        chk2_1.Text = wModeDocumentText & "（世帯）"
        chk2_2.Text = wModeDocumentText & "（外国人登録者）"
        If 受付場所情報取得() Then
            cmb受付場所.SelectedIndex = 0
        End If
        cmbTaisyou.Items.Add("世帯")
        cmbTaisyou.Items.Add("個人")
        cmbTaisyou.SelectedIndex = 0
        txt日付開始.Text = C日付.和暦変換(Now, "gy年M月d日")
        txt日付終了.Text = C日付.和暦変換(Now, "gy年M月d日")


        ' For one specific GOVERNMENT_NAME the online option is hidden and disabled. GetPrintData
        ' tests chk1_8_1.Visible, so hiding it removes both the online exclusion and the online
        ' breakdown row.
        If GOVERNMENT_NAME = "佐倉市" Then
            chk1_8_1.Visible = False
            chk1_8_1.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakePrintData()
        ' Copies the template to dTempName, fills the header cells and writes one row per
        ' dPrintData element plus a total row under the last one, then saves the book. Cells are
        ' found by named markers such as **日付, and the (name, 0, count) form adds the row offset
        ' count. An optional column is written only when VarCheck finds its marker, so a template
        ' may leave columns out.
        Dim wExcel As New XlsCreator
        Dim iPos As Size
        Dim n As Integer
        ' Accumulator for the total row. Assigning Nothing sets every Long field to 0.
        Dim wCountPRINTdata As stPRINT_DATA
        wCountPRINTdata = Nothing

        ' Fixed output path, overwritten by FileCopy on every run. The template itself is never
        ' modified.
        dTempName = My.Application.Info.DirectoryPath & "\PRTTEMP\受付状況一覧.xls"
        'テンプレートファイルコピー
        Dim wFF As String = ""
        ' A template under Xls\custom wins over the default one. Dir returns an empty string when
        ' a file is absent, which triggers the fallback to Xls\受付状況一覧.xls. If that is missing too,
        ' an error is shown and dTempName is cleared so Print stops.
        Dim wFileName As String = My.Application.Info.DirectoryPath & "\Xls\custom\受付状況一覧.xls"
        wFF = Dir(wFileName)
        If wFF = "" Then
            wFileName = My.Application.Info.DirectoryPath & "\Xls\受付状況一覧.xls"
            wFF = ""
            wFF = Dir(wFileName)
            If wFF = "" Then
                ShowErrorMessageCommon("印刷ﾃﾞｰﾀ用ファイルを取得できません。", "印刷", MessageBoxIcon.Hand)
                dTempName = ""
                Exit Sub
            End If
        End If
        FileCopy(wFileName, dTempName)

        'Excel操作
        '----------------------------------------------------------------
        'Excelブック情報のシートを開く
        On Error GoTo Error_Handler
        wExcel.OpenBook(dTempName, "")
        On Error GoTo 0

        ' Position of the date marker. Its Height is the base row for the row copies made in the
        ' loop below.
        iPos = wExcel.GetVarNamePos("**日付", 0)

        '開始時点でできること
        '●タイトル
        wExcel.Cell("**タイトル").Str = ModeDocumentText
        '●期間
        wExcel.Cell("**期間").Str = C日付.和暦変換(d開始日, "gy年M月d日") & "～" & C日付.和暦変換(d終了日, "gy年M月d日")
        '●世帯単位or個人単位
        wExcel.Cell("**コード別").Str = IIf(dDMode = 0, "世帯主コード", "個人コード")
        '●受付場所
        For n = 0 To UBound(d受付場所コード)
            ' Writes the name matching the current dPlace. During an all-places run Print sets
            ' dPlace to each code in turn, so each sheet names its own place, and "00" shows 全庁分.
            If d受付場所コード(n) = dPlace Then
                wExcel.Cell("**受付場所").Str = d受付場所名(n)
            End If
        Next
        '●支給対象
        wExcel.Cell("**支給対象").Str = IIf(chk2_1.Checked, "世帯　", "") & IIf(chk2_2.Checked, "外国人登録者", "")


        ' One pass per day. For a three-day range (bounds 0 to 2), RowCopy runs at count 0 and 1,
        ' so the template row plus two copies give each day its own formatted row; the last day
        ' needs no copy.
        For count As Integer = 0 To dPrintData.GetUpperBound(0)
            If count < UBound(dPrintData) Then
                '行コピー
                wExcel.RowCopy(iPos.Height + 1 + count, iPos.Height + 1 + count + 1)
            End If


            ' Hiduke > Nothing compares against the default Date, Date.MinValue, so a day without
            ' a set date leaves the cell blank.
            If wExcel.VarCheck("**日付") And dPrintData(count).Hiduke > Nothing Then
                wExcel.Cell("**日付", 0, count).Str = C日付.和暦変換(dPrintData(count).Hiduke, "gy年M月d日")
            End If

            If wExcel.VarCheck("**発送済み") Then
                ' A zero count prints as a blank cell; other counts get thousands separators, so
                ' 1234 becomes 1,234 and 5 stays 5. Every column below follows the same rule.
                wExcel.Cell("**発送済み", 0, count).Str = IIf(dPrintData(count).Hassou = 0, "", Format(dPrintData(count).Hassou, "#,###,##0"))
            End If

            If wExcel.VarCheck("**返戻分") Then
                wExcel.Cell("**返戻分", 0, count).Str = IIf(dPrintData(count).Henrei = 0, "", Format(dPrintData(count).Henrei, "#,###,##0"))
            End If

            If wExcel.VarCheck("**受付済み") Then
                wExcel.Cell("**受付済み", 0, count).Str = IIf(dPrintData(count).Uketuke = 0, "", Format(dPrintData(count).Uketuke, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査OK") Then
                wExcel.Cell("**審査OK", 0, count).Str = IIf(dPrintData(count).SinsaOK = 0, "", Format(dPrintData(count).SinsaOK, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査NG") Then
                wExcel.Cell("**審査NG", 0, count).Str = IIf(dPrintData(count).SinsaNG = 0, "", Format(dPrintData(count).SinsaNG, "#,###,##0"))
            End If

            If wExcel.VarCheck("**口座情報入力済み") Then
                wExcel.Cell("**口座情報入力済み", 0, count).Str = IIf(dPrintData(count).Kouza = 0, "", Format(dPrintData(count).Kouza, "#,###,##0"))
            End If

            If wExcel.VarCheck("**支払通知書発送済") Then
                wExcel.Cell("**支払通知書発送済", 0, count).Str = IIf(dPrintData(count).Tuuti = 0, "", Format(dPrintData(count).Tuuti, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定OK") Then
                wExcel.Cell("**振込設定OK", 0, count).Str = IIf(dPrintData(count).FuriOK = 0, "", Format(dPrintData(count).FuriOK, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定NG") Then
                wExcel.Cell("**振込設定NG", 0, count).Str = IIf(dPrintData(count).FuriNG = 0, "", Format(dPrintData(count).FuriNG, "#,###,##0"))
            End If
            If wExcel.VarCheck("**審査OK民間") Then
                wExcel.Cell("**審査OK民間", 0, count).Str = IIf(dPrintData(count).SinsaOKMin = 0, "", Format(dPrintData(count).SinsaOKMin, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査OKゆうちょ") Then
                wExcel.Cell("**審査OKゆうちょ", 0, count).Str = IIf(dPrintData(count).SinsaOKYuu = 0, "", Format(dPrintData(count).SinsaOKYuu, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査OK現金") Then
                wExcel.Cell("**審査OK現金", 0, count).Str = IIf(dPrintData(count).SinsaOKKin = 0, "", Format(dPrintData(count).SinsaOKKin, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査OK未登録") Then
                wExcel.Cell("**審査OK未登録", 0, count).Str = IIf(dPrintData(count).SinsaOKMi = 0, "", Format(dPrintData(count).SinsaOKMi, "#,###,##0"))
            End If

            If wExcel.VarCheck("**口座情報入力済み民間") Then
                wExcel.Cell("**口座情報入力済み民間", 0, count).Str = IIf(dPrintData(count).KouzaMin = 0, "", Format(dPrintData(count).KouzaMin, "#,###,##0"))
            End If

            If wExcel.VarCheck("**口座情報入力済みゆうちょ") Then
                wExcel.Cell("**口座情報入力済みゆうちょ", 0, count).Str = IIf(dPrintData(count).KouzaYuu = 0, "", Format(dPrintData(count).KouzaYuu, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定OK民間") Then
                wExcel.Cell("**振込設定OK民間", 0, count).Str = IIf(dPrintData(count).FuriOKMin = 0, "", Format(dPrintData(count).FuriOKMin, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定OKゆうちょ") Then
                wExcel.Cell("**振込設定OKゆうちょ", 0, count).Str = IIf(dPrintData(count).FuriOKYuu = 0, "", Format(dPrintData(count).FuriOKYuu, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定OK現金") Then
                ' FuriOKKin holds the Col.現金支給 rows, so this column shows cash payments counted on
                ' their transfer date.
                wExcel.Cell("**振込設定OK現金", 0, count).Str = IIf(dPrintData(count).FuriOKKin = 0, "", Format(dPrintData(count).FuriOKKin, "#,###,##0"))
            End If

            If wExcel.VarCheck("**オンライン給付済") Then
                wExcel.Cell("**オンライン給付済", 0, count).Str = IIf(dPrintData(count).Online = 0, "", Format(dPrintData(count).Online, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定NG民間") Then
                wExcel.Cell("**振込設定NG民間", 0, count).Str = IIf(dPrintData(count).FuriNGMin = 0, "", Format(dPrintData(count).FuriNGMin, "#,###,##0"))
            End If

            If wExcel.VarCheck("**振込設定NGゆうちょ") Then
                wExcel.Cell("**振込設定NGゆうちょ", 0, count).Str = IIf(dPrintData(count).FuriNGYuu = 0, "", Format(dPrintData(count).FuriNGYuu, "#,###,##0"))
            End If

            If wExcel.VarCheck("**返金対象") Then
                wExcel.Cell("**返金対象", 0, count).Str = IIf(dPrintData(count).HTaisyou = 0, "", Format(dPrintData(count).HTaisyou, "#,###,##0"))
            End If
            If wExcel.VarCheck("**返金口座登録") Then
                wExcel.Cell("**返金口座登録", 0, count).Str = IIf(dPrintData(count).HKouza = 0, "", Format(dPrintData(count).HKouza, "#,###,##0"))
            End If
            If wExcel.VarCheck("**返金データ作成") Then
                wExcel.Cell("**返金データ作成", 0, count).Str = IIf(dPrintData(count).HMakedata = 0, "", Format(dPrintData(count).HMakedata, "#,###,##0"))
            End If
            If wExcel.VarCheck("**返金済") Then
                wExcel.Cell("**返金済", 0, count).Str = IIf(dPrintData(count).HSumi = 0, "", Format(dPrintData(count).HSumi, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査中") Then
                wExcel.Cell("**審査中", 0, count).Str = IIf(dPrintData(count).SinsaChu = 0, "", Format(dPrintData(count).SinsaChu, "#,###,##0"))
            End If

            If wExcel.VarCheck("**審査保留") Then
                wExcel.Cell("**審査保留", 0, count).Str = IIf(dPrintData(count).SinsaHo = 0, "", Format(dPrintData(count).SinsaHo, "#,###,##0"))
            End If

            ' Totals add up every day's values, even for columns the template lacks, so the 合計 row
            ' always reflects the whole range.
            wCountPRINTdata.Hassou = wCountPRINTdata.Hassou + dPrintData(count).Hassou
            wCountPRINTdata.Henrei = wCountPRINTdata.Henrei + dPrintData(count).Henrei
            wCountPRINTdata.Uketuke = wCountPRINTdata.Uketuke + dPrintData(count).Uketuke
            wCountPRINTdata.SinsaOK = wCountPRINTdata.SinsaOK + dPrintData(count).SinsaOK
            wCountPRINTdata.SinsaNG = wCountPRINTdata.SinsaNG + dPrintData(count).SinsaNG
            wCountPRINTdata.Kouza = wCountPRINTdata.Kouza + dPrintData(count).Kouza
            wCountPRINTdata.Tuuti = wCountPRINTdata.Tuuti + dPrintData(count).Tuuti
            wCountPRINTdata.FuriOK = wCountPRINTdata.FuriOK + dPrintData(count).FuriOK
            wCountPRINTdata.FuriNG = wCountPRINTdata.FuriNG + dPrintData(count).FuriNG

            wCountPRINTdata.SinsaOKMin = wCountPRINTdata.SinsaOKMin + dPrintData(count).SinsaOKMin
            wCountPRINTdata.SinsaOKYuu = wCountPRINTdata.SinsaOKYuu + dPrintData(count).SinsaOKYuu
            wCountPRINTdata.SinsaOKKin = wCountPRINTdata.SinsaOKKin + dPrintData(count).SinsaOKKin
            wCountPRINTdata.SinsaOKMi = wCountPRINTdata.SinsaOKMi + dPrintData(count).SinsaOKMi
            wCountPRINTdata.KouzaMin = wCountPRINTdata.KouzaMin + dPrintData(count).KouzaMin
            wCountPRINTdata.KouzaYuu = wCountPRINTdata.KouzaYuu + dPrintData(count).KouzaYuu
            wCountPRINTdata.FuriOKMin = wCountPRINTdata.FuriOKMin + dPrintData(count).FuriOKMin
            wCountPRINTdata.FuriOKYuu = wCountPRINTdata.FuriOKYuu + dPrintData(count).FuriOKYuu
            wCountPRINTdata.FuriOKKin = wCountPRINTdata.FuriOKKin + dPrintData(count).FuriOKKin
            wCountPRINTdata.Online = wCountPRINTdata.Online + dPrintData(count).Online
            wCountPRINTdata.FuriNGMin = wCountPRINTdata.FuriNGMin + dPrintData(count).FuriNGMin
            wCountPRINTdata.FuriNGYuu = wCountPRINTdata.FuriNGYuu + dPrintData(count).FuriNGYuu
            wCountPRINTdata.HTaisyou = wCountPRINTdata.HTaisyou + dPrintData(count).HTaisyou
            wCountPRINTdata.HKouza = wCountPRINTdata.HKouza + dPrintData(count).HKouza
            wCountPRINTdata.HMakedata = wCountPRINTdata.HMakedata + dPrintData(count).HMakedata
            wCountPRINTdata.HSumi = wCountPRINTdata.HSumi + dPrintData(count).HSumi

            wCountPRINTdata.SinsaChu = wCountPRINTdata.SinsaChu + dPrintData(count).SinsaChu
            wCountPRINTdata.SinsaHo = wCountPRINTdata.SinsaHo + dPrintData(count).SinsaHo

            If count = dPrintData.GetUpperBound(0) Then
                wExcel.Cell("**日付", 0, count + 1).Str = "合　　　計"
                wExcel.Cell("**発送済み", 0, count + 1).Str = IIf(wCountPRINTdata.Hassou = 0, "", Format(wCountPRINTdata.Hassou, "#,###,##0"))
                wExcel.Cell("**返戻分", 0, count + 1).Str = IIf(wCountPRINTdata.Henrei = 0, "", Format(wCountPRINTdata.Henrei, "#,###,##0"))
                wExcel.Cell("**受付済み", 0, count + 1).Str = IIf(wCountPRINTdata.Uketuke = 0, "", Format(wCountPRINTdata.Uketuke, "#,###,##0"))
                wExcel.Cell("**審査OK", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaOK = 0, "", Format(wCountPRINTdata.SinsaOK, "#,###,##0"))
                wExcel.Cell("**審査NG", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaNG = 0, "", Format(wCountPRINTdata.SinsaNG, "#,###,##0"))
                wExcel.Cell("**口座情報入力済み", 0, count + 1).Str = IIf(wCountPRINTdata.Kouza = 0, "", Format(wCountPRINTdata.Kouza, "#,###,##0"))
                wExcel.Cell("**支払通知書発送済", 0, count + 1).Str = IIf(wCountPRINTdata.Tuuti = 0, "", Format(wCountPRINTdata.Tuuti, "#,###,##0"))
                wExcel.Cell("**振込設定OK", 0, count + 1).Str = IIf(wCountPRINTdata.FuriOK = 0, "", Format(wCountPRINTdata.FuriOK, "#,###,##0"))
                wExcel.Cell("**振込設定NG", 0, count + 1).Str = IIf(wCountPRINTdata.FuriNG = 0, "", Format(wCountPRINTdata.FuriNG, "#,###,##0"))


                If wExcel.VarCheck("**審査OK民間") Then
                    wExcel.Cell("**審査OK民間", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaOKMin = 0, "", Format(wCountPRINTdata.SinsaOKMin, "#,###,##0"))
                End If

                If wExcel.VarCheck("**審査OKゆうちょ") Then
                    wExcel.Cell("**審査OKゆうちょ", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaOKYuu = 0, "", Format(wCountPRINTdata.SinsaOKYuu, "#,###,##0"))
                End If

                If wExcel.VarCheck("**審査OK現金") Then
                    wExcel.Cell("**審査OK現金", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaOKKin = 0, "", Format(wCountPRINTdata.SinsaOKKin, "#,###,##0"))
                End If

                If wExcel.VarCheck("**審査OK未登録") Then
                    wExcel.Cell("**審査OK未登録", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaOKMi = 0, "", Format(wCountPRINTdata.SinsaOKMi, "#,###,##0"))
                End If

                If wExcel.VarCheck("**口座情報入力済み民間") Then
                    wExcel.Cell("**口座情報入力済み民間", 0, count + 1).Str = IIf(wCountPRINTdata.KouzaMin = 0, "", Format(wCountPRINTdata.KouzaMin, "#,###,##0"))
                End If

                If wExcel.VarCheck("**口座情報入力済みゆうちょ") Then
                    wExcel.Cell("**口座情報入力済みゆうちょ", 0, count + 1).Str = IIf(wCountPRINTdata.KouzaYuu = 0, "", Format(wCountPRINTdata.KouzaYuu, "#,###,##0"))
                End If

                If wExcel.VarCheck("**振込設定OK民間") Then
                    wExcel.Cell("**振込設定OK民間", 0, count + 1).Str = IIf(wCountPRINTdata.FuriOKMin = 0, "", Format(wCountPRINTdata.FuriOKMin, "#,###,##0"))
                End If

                If wExcel.VarCheck("**振込設定OKゆうちょ") Then
                    wExcel.Cell("**振込設定OKゆうちょ", 0, count + 1).Str = IIf(wCountPRINTdata.FuriOKYuu = 0, "", Format(wCountPRINTdata.FuriOKYuu, "#,###,##0"))
                End If

                If wExcel.VarCheck("**振込設定OK現金") Then
                    wExcel.Cell("**振込設定OK現金", 0, count + 1).Str = IIf(wCountPRINTdata.FuriOKKin = 0, "", Format(wCountPRINTdata.FuriOKKin, "#,###,##0"))
                End If

                If wExcel.VarCheck("**オンライン給付済") Then
                    wExcel.Cell("**オンライン給付済", 0, count + 1).Str = IIf(wCountPRINTdata.Online = 0, "", Format(wCountPRINTdata.Online, "#,###,##0"))
                End If

                If wExcel.VarCheck("**振込設定NG民間") Then
                    wExcel.Cell("**振込設定NG民間", 0, count + 1).Str = IIf(wCountPRINTdata.FuriNGMin = 0, "", Format(wCountPRINTdata.FuriNGMin, "#,###,##0"))
                End If

                If wExcel.VarCheck("**振込設定NGゆうちょ") Then
                    wExcel.Cell("**振込設定NGゆうちょ", 0, count + 1).Str = IIf(wCountPRINTdata.FuriNGYuu = 0, "", Format(wCountPRINTdata.FuriNGYuu, "#,###,##0"))
                End If
                If wExcel.VarCheck("**返金対象") Then
                    wExcel.Cell("**返金対象", 0, count + 1).Str = IIf(wCountPRINTdata.HTaisyou = 0, "", Format(wCountPRINTdata.HTaisyou, "#,###,##0"))
                End If
                If wExcel.VarCheck("**返金口座登録") Then
                    wExcel.Cell("**返金口座登録", 0, count + 1).Str = IIf(wCountPRINTdata.HKouza = 0, "", Format(wCountPRINTdata.HKouza, "#,###,##0"))
                End If
                If wExcel.VarCheck("**返金データ作成") Then
                    wExcel.Cell("**返金データ作成", 0, count + 1).Str = IIf(wCountPRINTdata.HMakedata = 0, "", Format(wCountPRINTdata.HMakedata, "#,###,##0"))
                End If
                If wExcel.VarCheck("**返金済") Then
                    wExcel.Cell("**返金済", 0, count + 1).Str = IIf(wCountPRINTdata.HSumi = 0, "", Format(wCountPRINTdata.HSumi, "#,###,##0"))
                End If

                If wExcel.VarCheck("**審査中") Then
                    wExcel.Cell("**審査中", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaChu = 0, "", Format(wCountPRINTdata.SinsaChu, "#,###,##0"))
                End If

                If wExcel.VarCheck("**審査保留") Then
                    wExcel.Cell("**審査保留", 0, count + 1).Str = IIf(wCountPRINTdata.SinsaHo = 0, "", Format(wCountPRINTdata.SinsaHo, "#,###,##0"))
                End If

            End If

        Next


        ' CloseBook(True) saves the filled copy to dTempName, which PrintData or the save dialog
        ' reads next.
        wExcel.CloseBook(True)
        wExcel.Dispose()
        Exit Sub

        '例外処理を行うのはBookとSheetを開く間の１回だけにする。
Error_Handler:
        ' Resets error handling so that a failure inside the handler itself raises normally.
        On Error GoTo 0
        ShowErrorMessageCommon("印刷ﾃﾞｰﾀ用ファイルを開けません。", "印刷", MessageBoxIcon.Hand)
        wExcel.Dispose()
        ' An empty path tells Print that no filled file exists for this run.
        dTempName = ""
    End Sub


    'ファンクション部 ==============================================

#Region "ボタンイベント"

    Private Sub cmd戻る_Click(sender As System.Object, e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each output button only sets dPMode, so print, preview and save all go through the same
    ''' checks and data steps in Print.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As System.EventArgs) Handles cmdPrint.Click
        dPMode = 0
        Call Print()
    End Sub

    Private Sub cmdPreview_Click(sender As Object, e As System.EventArgs) Handles cmdPreview.Click
        dPMode = 1
        Call Print()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As System.EventArgs) Handles cmdSave.Click
        dPMode = 2
        Call Print()
    End Sub
#End Region

#Region "private ファンクション"
    ''' <summary>
    ''' Checks the input, copies the form state into fields, then runs query, day spread, template
    ''' fill and output for one place. When the all-places entry is chosen it does this for every
    ''' place in turn. Any failed check, query error or missing template ends the run with a
    ''' message.
    ''' </summary>
    Private Sub Print()
        Dim i As Integer
        Dim wStr As String

        If txt日付開始.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の開始日が入力されていません", "振込データ出力", MessageBoxIcon.Hand)
            Exit Sub
        End If
        If txt日付終了.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の終了日が入力されていません", "振込データ出力", MessageBoxIcon.Hand)
            Exit Sub
        End If

        '日付エラーチェック
        If C日付.TryParse(txt日付開始.Text, d開始日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)

            Exit Sub
        End If
        If C日付.TryParse(txt日付終了.Text, d終了日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)

            Exit Sub
        End If
        If d開始日 > d終了日 Then
            ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Hand)

            Exit Sub
        End If

        ' At least one target must be checked, which keeps the ( ... ) group that GetPrintData
        ' builds from these boxes from being empty.
        If chk2_1.Checked = False And chk2_2.Checked = False Then
            ShowErrorMessageCommon("支給対象を選択してください", cTitle, MessageBoxIcon.Hand)

            Exit Sub
        End If

        ' At least one of the fifteen status boxes must be checked. Each of them adds a SELECT in
        ' both modes, so GetPrintData always has a query to run.
        If chk1_1.Checked = False And chk1_2.Checked = False And chk1_3.Checked = False And chk1_4.Checked = False And chk1_5.Checked = False _
        And chk1_6.Checked = False And chk1_7.Checked = False And chk1_8.Checked = False And chk1_9.Checked = False And chk1_10.Checked = False _
        And chk1_11.Checked = False And chk1_12.Checked = False And chk1_13.Checked = False And chk1_14.Checked = False And chk1_15.Checked = False Then
            ShowErrorMessageCommon("受付状況を選択してください", cTitle, MessageBoxIcon.Hand)

            Exit Sub
        End If

        ' Index 0 (世帯) selects household counting; every later step reads dDMode rather than the
        ' combo.
        dDMode = cmbTaisyou.SelectedIndex
        If chk2_1.Checked = True And chk2_2.Checked = True Then
            dSikyuu = 2
        Else
            If chk2_1.Checked = True Then dSikyuu = 0
            If chk2_2.Checked = True Then dSikyuu = 1
        End If

        ' Maps the combo index to a place code through the parallel array filled at load.
        dPlace = d受付場所コード(cmb受付場所.SelectedIndex)
        ' All-places mode handles every code except cAllPlace separately, "00" included. The first
        ' output is the whole-office total, followed by one output per place, each with its own
        ' query, template copy and output. A failure ends the loop but keeps the outputs already
        ' made.
        If dPlace = cAllPlace Then
            wStr = dPlace
            For i = 0 To UBound(d受付場所コード)
                If d受付場所コード(i) <> cAllPlace Then
                    dPlace = d受付場所コード(i)
                    ' GetPrintData reads dPlace, which is why dPlace is overwritten before each
                    ' call.
                    If GetPrintData() = False Then

                        If String.IsNullOrEmpty(mstrエラー内容) Then
                            ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Hand)
                        Else
                            ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Hand)
                        End If

                        Exit Sub
                    End If

                    Call SetPrintData()
                    Call MakePrintData()
                    ' MakePrintData clears dTempName when the template is missing or cannot be
                    ' opened.
                    If dTempName = "" Then Exit Sub
                    If dPMode < 2 Then
                        Call PrintData(dPMode, False)
                    Else
                        ' SaveData shows a modal dialog whose FileOk handler copies dTempName. The
                        ' copy therefore finishes before the next place overwrites the same file.
                        Call SaveData()
                    End If
                End If
            Next
            ' Restores the cAllPlace value that the loop replaced with each place code.
            dPlace = wStr
        Else
            If GetPrintData() = False Then

                If String.IsNullOrEmpty(mstrエラー内容) Then
                    ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Hand)
                Else
                    ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Hand)
                End If

                Exit Sub
            End If


            Call SetPrintData()
            Call MakePrintData()
            If dTempName = "" Then Exit Sub
            If dPMode < 2 Then
                Call PrintData(dPMode, False)
            Else
                Call SaveData()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one SQL statement as a UNION of grouped SELECTs, one for each checked status. Each
    ''' SELECT returns a constant 状態 (a Col value), the status date as 日付, the row count as 件数 and
    ''' the summed household size as 人数, and the rows are loaded into dUketukeData. It returns False
    ''' on a query error, with the database's detail in mstrエラー内容, or when no rows come back, with
    ''' that detail empty.
    ''' </summary>
    Private Function GetPrintData() As Boolean

        Dim w取得情報 As String
        Dim wRs As Recordset = Nothing
        Dim i As Integer
        Dim w臨時情報WHERE As String
        Dim w世帯人員 As String

        w取得情報 = ""
        w世帯人員 = ""
        mstrエラー内容 = String.Empty
        w臨時情報WHERE = ""
        ' Filter shared by the single-table branches. With both targets checked it reads ' AND
        ' (([国籍区分] = 0) OR ([国籍区分] = 1))  AND [種別コード] = ' plus gSystemMode; with only one checked,
        ' the OR part is left out.
        w臨時情報WHERE = w臨時情報WHERE & " AND ("
        If chk2_1.Checked = True Then
            '世帯
            w世帯人員 = "([国籍区分] = 0)"
            w臨時情報WHERE = w臨時情報WHERE & w世帯人員
        End If
        If chk2_2.Checked = True Then
            '外国人登録者
            If w世帯人員.Trim <> "" Then w臨時情報WHERE = w臨時情報WHERE & " OR "
            w臨時情報WHERE = w臨時情報WHERE & "([国籍区分] = 1)"
        End If
        w臨時情報WHERE = w臨時情報WHERE & ") "
        w臨時情報WHERE = w臨時情報WHERE & " AND [種別コード] = " & gSystemMode


        w取得情報 = ""
        ' The first branch has no UNION prefix. Every later branch adds UNION only when the string
        ' is already non-empty, so the statement is well formed for any set of checked boxes.
        If chk1_1.Checked Then
            w取得情報 = w取得情報 & "SELECT " & CStr(Col.発送済み) & " AS[状態],[発送日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [発送日] Is Not NULL"
            w取得情報 = w取得情報 & w臨時情報WHERE
            ' Place code "00" adds no place condition; any other code is inserted as written,
            ' without quotes.
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [発送日]"
        End If

        If chk1_2.Checked Then
            '返戻分、点字返戻は後日対応
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.返戻分) & " AS[状態],[返戻日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [返戻日] Is Not NULL"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [返戻日]"
            '返戻は、発送済にカウントしない
        End If

        If chk1_3.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.受付済み) & " AS[状態],[受付日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [受付日] Is Not NULL"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [受付日]"
        End If
        If chk1_4.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            ' The 審査結果 values these branches use: 0 for OK, 1 for NG, 2 for 審査中 (dated by 審査中設定日)
            ' and 3 for 保留 (dated by 審査日).
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査OK) & " AS[状態],[審査日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [審査日] Is Not NULL AND 審査結果 = 0"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [審査日]"
        End If
        If chk1_5.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査NG) & " AS[状態],[審査日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [審査日] Is Not NULL AND 審査結果 = 1"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [審査日]"
        End If


        If chk1_6.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.口座情報入力済み) & " AS[状態],[口座情報登録日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [口座情報登録日] Is Not NULL"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [口座情報登録日]"

        End If
        If chk1_7.Checked Then
            '支給通知書発送日
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.支払通知書発送済み) & " AS[状態],[支給通知書発送日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [支給通知書発送日] Is Not NULL"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [支給通知書発送日]"
        End If
        If chk1_8.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.振込設定OK) & " AS[状態],[振込み日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [振込み日] Is Not NULL AND [振込み結果] = 0"
            ' When the online option is visible but unchecked, rows with 給付方法 '3' leave the
            ' transfer-OK count. When it is checked they stay in, and an online breakdown row is
            ' added further down; when it is hidden, neither happens.
            If chk1_8_1.Visible And chk1_8_1.Checked = False Then
                'オンラインを含まない場合そこは条件に含めない
                w取得情報 = w取得情報 & " AND [給付方法] <> '3'"
            End If
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [振込み日]"

        End If
        If chk1_9.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.振込設定NG) & " AS[状態],[振込み日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [振込み日] Is Not NULL AND [振込み結果] = 1"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [振込み日]"
        End If

        If chk1_14.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査中) & " AS[状態],[審査中設定日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [審査中設定日] Is Not NULL AND 審査結果 = 2"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [審査中設定日]"
        End If
        If chk1_15.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査保留) & " AS[状態],[審査日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報"
            w取得情報 = w取得情報 & " WHERE [審査日] Is Not NULL AND 審査結果 = 3"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY [審査日]"
        End If
        ' In household mode the refund statuses read 定額給付情報 alone and sum 世帯人数, like every other
        ' status.
        If dDMode = 0 Then
            '世帯の場合、個人情報は見ない
            If chk1_10.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金対象) & " AS[状態],[返金対象登録日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報"
                w取得情報 = w取得情報 & " WHERE [返金対象登録日] Is Not NULL"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY [返金対象登録日]"
            End If
            If chk1_11.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金口座登録) & " AS[状態],[返金口座登録日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報"
                w取得情報 = w取得情報 & " WHERE [返金口座登録日] Is Not NULL"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY [返金口座登録日]"
            End If
            If chk1_12.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金データ作成) & " AS[状態],[返金データ作成日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報"
                w取得情報 = w取得情報 & " WHERE [返金データ作成日] Is Not NULL"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY [返金データ作成日]"
            End If
            If chk1_13.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金済み) & " AS[状態],[返金日]AS[日付],Count(*)AS[件数],Sum([世帯人数])AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報"
                w取得情報 = w取得情報 & " WHERE [返金日] Is Not NULL"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND [受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY [返金日]"
            End If

        Else
            '個人の場合、個人の返金対象
            w世帯人員 = ""
            ' Per-person mode rebuilds the filter with the a. alias because these refund branches
            ' join 定額給付情報 a to 個人情報 b in the recipient database. The join matches on 世帯コード and
            ' 国籍区分, so each matching person adds one row.
            w臨時情報WHERE = ""
            w臨時情報WHERE = w臨時情報WHERE & " AND ("
            If chk2_1.Checked = True Then
                '世帯
                w世帯人員 = "(a.[国籍区分] = 0)"
                w臨時情報WHERE = w臨時情報WHERE & w世帯人員
            End If
            If chk2_2.Checked = True Then
                '外国人登録者
                If w世帯人員.Trim <> "" Then w臨時情報WHERE = w臨時情報WHERE & " OR "
                w臨時情報WHERE = w臨時情報WHERE & "(a.[国籍区分] = 1)"
            End If
            w臨時情報WHERE = w臨時情報WHERE & ") "

            w臨時情報WHERE = w臨時情報WHERE & " AND a.[種別コード] = " & gSystemMode
            ' Only persons whose refund flag for the current mode is 1 are counted: mode 0 tests
            ' 臨時給付返金フラグ and mode 1 tests 子育て給付返金フラグ. Any other gSystemMode adds no flag condition.
            If gSystemMode = 0 Then
                w臨時情報WHERE = w臨時情報WHERE & " AND b.[臨時給付返金フラグ] = 1"
            ElseIf gSystemMode = 1 Then
                w臨時情報WHERE = w臨時情報WHERE & " AND b.[子育て給付返金フラグ] = 1"
            End If
            '世帯じゃない場合、個人情報の考慮が必要
            If chk1_10.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                ' Both 件数 and 人数 are Count(*) over the joined rows. For example, a household of
                ' three flagged persons adds 3 to both on its registration date.
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金対象) & " AS[状態],a.[返金対象登録日]AS[日付],Count(*)AS[件数],Count(*)AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報 a," & 受給者ＤＢ物理名 & "個人情報 b "
                w取得情報 = w取得情報 & " WHERE a.[返金対象登録日] Is Not NULL"
                w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
                w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY a.[返金対象登録日]"
            End If

            If chk1_11.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金口座登録) & " AS[状態],a.[返金口座登録日]AS[日付],Count(*)AS[件数],Count(*)AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報 a," & 受給者ＤＢ物理名 & "個人情報 b "
                w取得情報 = w取得情報 & " WHERE a.[返金口座登録日] Is Not NULL"
                w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
                w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY a.[返金口座登録日]"
            End If
            If chk1_12.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金データ作成) & " AS[状態],a.[返金データ作成日]AS[日付],Count(*)AS[件数],Count(*)AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報 a," & 受給者ＤＢ物理名 & "個人情報 b "
                w取得情報 = w取得情報 & " WHERE a.[返金データ作成日] Is Not NULL"
                w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
                w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY a.[返金データ作成日]"
            End If
            If chk1_13.Checked Then
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.返金済み) & " AS[状態],a.[返金日]AS[日付],Count(*)AS[件数],Count(*)AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報 a," & 受給者ＤＢ物理名 & "個人情報 b "
                w取得情報 = w取得情報 & " WHERE a.[返金日] Is Not NULL"
                w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
                w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY a.[返金日]"
            End If
        End If


        ' The filter is rebuilt again with the a. alias for the payment-method breakdowns below.
        ' These run in both modes and join 振込情報 b on 種別コード, 世帯コード and 国籍区分. 支給方法区分 '1', '2', '3'
        ' and '4' select the variants reported as the 民間, ゆうちょ, 現金 and online Col values.
        w世帯人員 = ""
        w臨時情報WHERE = ""
        w臨時情報WHERE = w臨時情報WHERE & " AND ("
        If chk2_1.Checked = True Then
            '世帯
            w世帯人員 = "(a.[国籍区分] = 0)"
            w臨時情報WHERE = w臨時情報WHERE & w世帯人員
        End If
        If chk2_2.Checked = True Then
            '外国人登録者
            If w世帯人員.Trim <> "" Then w臨時情報WHERE = w臨時情報WHERE & " OR "
            w臨時情報WHERE = w臨時情報WHERE & "(a.[国籍区分] = 1)"
        End If
        w臨時情報WHERE = w臨時情報WHERE & ") "
        w臨時情報WHERE = w臨時情報WHERE & " AND a.[種別コード] = " & gSystemMode


        ' OK screening adds three breakdown rows (Col 11, 12 and 13) besides the plain 審査OK row.
        ' Count(a.[支給番号]) counts only rows where that column is not null.
        If chk1_4.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査OK民間) & " AS[状態],a.[審査日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[審査日] Is Not NULL AND a.[審査結果] = 0"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '1'"

            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[審査日]"

            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査OKゆうちょ) & " AS[状態],a.[審査日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[審査日] Is Not NULL AND a.[審査結果] = 0"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '2'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[審査日]"

            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.審査OK現金) & " AS[状態],a.[審査日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[審査日] Is Not NULL AND a.[審査結果] = 0"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '3'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[審査日]"

        End If


        ' Account registration is broken down into two rows only, for methods '1' and '2'.
        If chk1_6.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.口座登録民間) & " AS[状態],a.[口座情報登録日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[口座情報登録日] Is Not NULL"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '1'"

            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[口座情報登録日]"

            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.口座登録ゆうちょ) & " AS[状態],a.[口座情報登録日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[口座情報登録日] Is Not NULL"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '2'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[口座情報登録日]"

        End If
        ' Transfer OK gets rows for methods '1', '2' and '3', the last reported as Col.現金支給. A
        ' method '4' online row is added only when the online option is visible and checked.
        If chk1_8.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.振込OK民間) & " AS[状態],a.[振込み日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[振込み日] Is Not NULL AND a.[振込み結果] = 0"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '1'"

            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[振込み日]"

            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.振込OKゆうちょ) & " AS[状態],a.[振込み日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[振込み日] Is Not NULL AND a.[振込み結果] = 0"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '2'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[振込み日]"

            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.現金支給) & " AS[状態],a.[振込み日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[振込み日] Is Not NULL AND a.[振込み結果] = 0"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '3'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[振込み日]"


            '2015.11.02
            If chk1_8_1.Visible And chk1_8_1.Checked Then
                'オンラインを含む場合
                If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
                w取得情報 = w取得情報 & " SELECT " & CStr(Col.オンライン給付済) & " AS[状態],a.[振込み日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
                w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
                w取得情報 = w取得情報 & " WHERE a.[振込み日] Is Not NULL AND a.[振込み結果] = 0"
                w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
                w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
                w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
                w取得情報 = w取得情報 & " AND b.[支給方法区分] = '4'"
                w取得情報 = w取得情報 & w臨時情報WHERE
                If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
                w取得情報 = w取得情報 & " GROUP BY a.[振込み日]"

            End If

        End If
        ' Transfer NG is broken down for methods '1' and '2' only.
        If chk1_9.Checked Then
            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.振込NG民間) & " AS[状態],a.[振込み日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[振込み日] Is Not NULL AND a.[振込み結果] = 1"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '1'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[振込み日]"

            If w取得情報 <> "" Then w取得情報 = w取得情報 & " UNION"
            w取得情報 = w取得情報 & " SELECT " & CStr(Col.振込NGゆうちょ) & " AS[状態],a.[振込み日]AS[日付],Count(a.[支給番号])AS[件数],Sum(a.[世帯人数])AS[人数]"
            w取得情報 = w取得情報 & " FROM 定額給付情報 a, 振込情報 b "
            w取得情報 = w取得情報 & " WHERE a.[振込み日] Is Not NULL AND a.[振込み結果] = 1"
            w取得情報 = w取得情報 & " AND a.[種別コード] = b.[種別コード]"
            w取得情報 = w取得情報 & " AND a.[世帯コード] = b.[世帯コード]"
            w取得情報 = w取得情報 & " AND a.[国籍区分] = b.[国籍区分]"
            w取得情報 = w取得情報 & " AND b.[支給方法区分] = '2'"
            w取得情報 = w取得情報 & w臨時情報WHERE
            If dPlace <> "00" Then w取得情報 = w取得情報 & " AND a.[受付場所コード] = " & dPlace
            w取得情報 = w取得情報 & " GROUP BY a.[振込み日]"

        End If

        ' ReDim to -1 gives an empty array, so the first appended row lands at index 0. If nothing
        ' is returned, i stays -1.
        i = -1
        ReDim dUketukeData(i)

        ' The function's result starts as the query's success flag and is switched to False below
        ' when no rows came back.
        GetPrintData = gobjDB.RsSelect(w取得情報, wRs, 180)
        If GetPrintData = True Then
            Do Until wRs.EOF = True
                i = UBound(dUketukeData) + 1
                ReDim Preserve dUketukeData(i)
                With dUketukeData(i)
                    ' DBNull values become 0 or Date.MinValue. A MinValue date never equals a day
                    ' in the range, so such a row is never printed.
                    .状態 = IIf(IsDBNull(wRs.Fields("状態").Value), 0, wRs.Fields("状態").Value)
                    .日付 = IIf(IsDBNull(wRs.Fields("日付").Value), Date.MinValue, wRs.Fields("日付").Value)
                    .件数 = IIf(IsDBNull(wRs.Fields("件数").Value), 0, wRs.Fields("件数").Value)
                    .人数 = IIf(IsDBNull(wRs.Fields("人数").Value), 0, wRs.Fields("人数").Value)
                End With
                wRs.MoveNext()
            Loop
        Else
            ErrorMSG = "受付状況情報取得時にエラーが発生しました。"
            mstrエラー内容 = gobjDB.エラー内容
            ' This path returns at once, leaving dUketukeData empty; the recordset is only
            ' dropped, not closed.
            wRs = Nothing
            Return GetPrintData
        End If

        ' No rows leaves mstrエラー内容 empty, so Print shows this message alone.
        If i = -1 Then
            ErrorMSG = "該当する受付状況情報がありませんでした"

            GetPrintData = False
        End If

        ' Closes the recordset on the success and no-rows paths; the error path has already
        ' returned.
        If wRs IsNot Nothing Then
            wRs.Close()
            wRs = Nothing
        End If
    End Function
    ''' <summary>
    ''' Creates one element per day, then for each day scans all result rows with that exact date.
    ''' It copies 件数 in household mode or 人数 otherwise into the field chosen by 状態. Values are
    ''' assigned rather than added, relying on each query's GROUP BY to give at most one row per
    ''' status and date.
    ''' </summary>
    Private Sub SetPrintData()
        Dim i As Long
        Dim j As Long
        Dim w基準日 As Date
        '初期設定
        i = -1          'ｲﾝﾃﾞｯｸｽ
        ReDim dPrintData(i)

        'データ設定
        '①指定された開始日と終了日の間の状況を設定する。
        w基準日 = d開始日
        ' Inclusive loop: a range from the 1st to the 3rd of a month gives three elements, with
        ' indexes 0, 1 and 2.
        Do While w基準日 <= d終了日
            i = i + 1
            ReDim Preserve dPrintData(i)
            dPrintData(i).Hiduke = w基準日
            w基準日 = w基準日.AddDays(1)
        Loop

        '②件数を設定
        For i = 0 To UBound(dPrintData)
            For j = 0 To UBound(dUketukeData)
                ' Exact Date equality. A day with no matching rows keeps every count at 0, which
                ' MakePrintData prints as a blank.
                If dUketukeData(j).日付 = dPrintData(i).Hiduke Then
                    If dUketukeData(j).状態 = Col.発送済み Then
                        If dDMode = 0 Then
                            dPrintData(i).Hassou = dUketukeData(j).件数
                        Else
                            dPrintData(i).Hassou = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.返戻分 Then
                        If dDMode = 0 Then
                            dPrintData(i).Henrei = dUketukeData(j).件数
                        Else
                            dPrintData(i).Henrei = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.受付済み Then
                        If dDMode = 0 Then
                            dPrintData(i).Uketuke = dUketukeData(j).件数
                        Else
                            dPrintData(i).Uketuke = dUketukeData(j).人数

                        End If
                    End If
                    If dUketukeData(j).状態 = Col.審査OK Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaOK = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaOK = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.審査NG Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaNG = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaNG = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.審査中 Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaChu = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaChu = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.審査保留 Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaHo = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaHo = dUketukeData(j).人数
                        End If
                    End If

                    If dUketukeData(j).状態 = Col.口座情報入力済み Then
                        If dDMode = 0 Then
                            dPrintData(i).Kouza = dUketukeData(j).件数
                        Else
                            dPrintData(i).Kouza = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.支払通知書発送済み Then
                        If dDMode = 0 Then
                            dPrintData(i).Tuuti = dUketukeData(j).件数
                        Else
                            dPrintData(i).Tuuti = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.振込設定OK Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriOK = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriOK = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.振込設定NG Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriNG = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriNG = dUketukeData(j).人数
                        End If
                    End If

                    If dUketukeData(j).状態 = Col.審査OK民間 Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaOKMin = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaOKMin = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.審査OKゆうちょ Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaOKYuu = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaOKYuu = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.審査OK現金 Then
                        If dDMode = 0 Then
                            dPrintData(i).SinsaOKKin = dUketukeData(j).件数
                        Else
                            dPrintData(i).SinsaOKKin = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.口座登録民間 Then
                        If dDMode = 0 Then
                            dPrintData(i).KouzaMin = dUketukeData(j).件数
                        Else
                            dPrintData(i).KouzaMin = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.口座登録ゆうちょ Then
                        If dDMode = 0 Then
                            dPrintData(i).KouzaYuu = dUketukeData(j).件数
                        Else
                            dPrintData(i).KouzaYuu = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.振込OK民間 Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriOKMin = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriOKMin = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.振込OKゆうちょ Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriOKYuu = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriOKYuu = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.現金支給 Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriOKKin = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriOKKin = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.オンライン給付済 Then
                        If dDMode = 0 Then
                            dPrintData(i).Online = dUketukeData(j).件数
                        Else
                            dPrintData(i).Online = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.振込NG民間 Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriNGMin = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriNGMin = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.振込NGゆうちょ Then
                        If dDMode = 0 Then
                            dPrintData(i).FuriNGYuu = dUketukeData(j).件数
                        Else
                            dPrintData(i).FuriNGYuu = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.返金対象 Then
                        If dDMode = 0 Then
                            dPrintData(i).HTaisyou = dUketukeData(j).件数
                        Else
                            dPrintData(i).HTaisyou = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.返金口座登録 Then
                        If dDMode = 0 Then
                            dPrintData(i).HKouza = dUketukeData(j).件数
                        Else
                            dPrintData(i).HKouza = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.返金データ作成 Then
                        If dDMode = 0 Then
                            dPrintData(i).HMakedata = dUketukeData(j).件数
                        Else
                            dPrintData(i).HMakedata = dUketukeData(j).人数
                        End If
                    End If
                    If dUketukeData(j).状態 = Col.返金済み Then
                        If dDMode = 0 Then
                            dPrintData(i).HSumi = dUketukeData(j).件数
                        Else
                            dPrintData(i).HSumi = dUketukeData(j).人数
                        End If
                    End If

                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Loads place codes and names from v項目名_受付場所, ordered by キー１, after two fixed entries. Index 0
    ''' is "00" (全庁分, no place filter) and index 1 is cAllPlace (すべての場所, one run per place). Combo
    ''' items and both arrays are appended in the same order. It returns the query's success flag;
    ''' on failure it shows the error and adds no entries.
    ''' </summary>
    Private Function 受付場所情報取得() As Boolean
        Dim i As Integer
        Dim wSQL As String
        Dim wRs受付場所 As Recordset = Nothing

        wSQL = ""
        wSQL = wSQL & "SELECT"
        wSQL = wSQL & " キー１"
        wSQL = wSQL & ",翻訳１"
        wSQL = wSQL & " FROM"
        wSQL = wSQL & " v項目名_受付場所"
        wSQL = wSQL & " ORDER BY キー１"
        受付場所情報取得 = gobjDB.RsSelect(wSQL, wRs受付場所, 60)
        If 受付場所情報取得 = True Then
            ReDim d受付場所名(1)
            ReDim d受付場所コード(1)

            cmb受付場所.Items.Add("全庁分")
            d受付場所コード(0) = "00"
            d受付場所名(0) = "全庁分"

            cmb受付場所.Items.Add("すべての場所")
            d受付場所コード(1) = cAllPlace
            d受付場所名(1) = "すべての場所"

            With wRs受付場所
                Do Until .EOF = True
                    ' Each row grows both arrays by one, keeping them the same length as the
                    ' combo's item list.
                    i = UBound(d受付場所名) + 1
                    ReDim Preserve d受付場所名(i)
                    ReDim Preserve d受付場所コード(i)
                    cmb受付場所.Items.Add(CDB.NullToSpace(.Fields("翻訳１").Value).ToString)
                    d受付場所コード(i) = CDB.NullToSpace(.Fields("キー１").Value).ToString
                    d受付場所名(i) = CDB.NullToSpace(.Fields("翻訳１").Value).ToString
                    .MoveNext()
                Loop
            End With
        Else
            ShowErrorMessageException("受付場所情報取得時にエラーが発生しました。", gobjDB.エラー内容, "受付場所情報取得", MessageBoxIcon.Hand)
            wRs受付場所 = Nothing
        End If

        If wRs受付場所 IsNot Nothing Then
            wRs受付場所.Close()
            wRs受付場所 = Nothing
        End If
    End Function

    ''' <summary>
    ''' Opens the save dialog preset to 受付状況一覧.xls in the configured Excel folder; the copy itself
    ''' happens in SaveDlg_FileOk. Any error while the dialog is set up or shown jumps to the label
    ''' and is dropped.
    ''' </summary>
    Private Sub SaveData()
        On Error GoTo 例外
        SaveDlg.FileName = "受付状況一覧.xls"
        SaveDlg.RestoreDirectory = True
        SaveDlg.Filter = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"
        SaveDlg.InitialDirectory = gobjIni情報.ExcelFolder
        SaveDlg.ShowDialog()
例外:
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Runs only when a file name is confirmed. FileCopy copies the filled template from dTempName
    ''' to the chosen path.
    ''' </summary>
    Private Sub SaveDlg_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveDlg.FileOk
        FileCopy(dTempName, SaveDlg.FileName)
        ShowInformationMessage("ﾌｧｲﾙを保存しました", "ﾌｧｲﾙ保存")
    End Sub
    ''' <summary>
    ''' Opens dTempName in a new Excel instance through interop, then either previews it (pView 1)
    ''' or prints it to the active printer. pBook picks the whole workbook instead of the first
    ''' worksheet, and Print always passes False. The book is closed with saving, each COM object is
    ''' released from the innermost out, and Excel is quit.
    ''' </summary>
    Private Sub PrintData(ByVal pView As Integer, Optional pBook As Boolean = False)
        '----------------------------------------------------------------
        'Excelブック【情報】のシートを開く

        On Error GoTo ErrHandle
        ' A new Excel application is started on every call, so an all-places run starts and quits
        ' one instance per place.
        Dim objApp As New Excel.Application
        Dim objBooks As Excel.Workbooks
        Dim objBook As Excel.Workbook
        Dim objSheets As Excel.Sheets
        Dim objSheet As Excel.Worksheet

        objBooks = objApp.Workbooks
        objBook = objBooks.Open(dTempName)
        objSheets = objBook.Worksheets
        ' Only the first worksheet is used for sheet-level preview and printing.
        objSheet = objSheets(1)
        ' A failure before or after this point reaches the same handler, which quits Excel once the
        ' application object exists.
        On Error GoTo ExcelError
        ' The Excel window is made visible for preview so that the preview can be seen.
        If pView = 1 Then
            'プレビュー
            '最小化してから、最大化する
            If System.Environment.OSVersion.Version.Major = 6 Then
                '下記コードを実行すると落ちる現象があったため、Vista以降の判断を追記 2015/04/29
                objApp.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMinimized
                objApp.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMaximized
            End If
            objApp.Visible = True
            If pBook Then
                ' Arguments are Copies = 1, Preview = True and Collate = True, so the whole book
                ' is shown in preview rather than printed at once.
                objBook.PrintOut(, , 1, True, , , True)
            Else
                objSheet.PrintPreview()
            End If
        Else
            If pBook Then
                objBook.PrintOut()
            Else
                objSheet.PrintOut()
            End If
        End If
        ' Closing with True saves the temporary copy before it is released.
        objBook.Close(True)
        objBooks.Close()

        ' Release runs from sheet to application so that no child reference keeps Excel alive
        ' after Quit.
        Call MRComObject(objSheet)
        Call MRComObject(objSheets)
        Call MRComObject(objBook)
        Call MRComObject(objBooks)
        objApp.Quit()
        Call MRComObject(objApp)

        On Error GoTo 0
        Exit Sub


ExcelError:
ErrHandle:
        ' Both labels share one handler. The message depends on pView, and
        ' ErrorToString(Err.Number) supplies the error text.
        If pView = 1 Then
            'プレビュー
            ShowErrorMessageException("プレビュー時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        Else
            ShowErrorMessageException("印刷時にエラーが発生しました", ErrorToString(Err.Number), "印刷")

        End If

        ' Cleanup runs only when the Excel application object exists. MRComObject skips any child
        ' object that was never assigned.
        If objApp IsNot Nothing Then
            Call MRComObject(objSheet)
            Call MRComObject(objSheets)
            Call MRComObject(objBook)
            Call MRComObject(objBooks)
            objApp.Quit()
            Call MRComObject(objApp)
        End If

        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Calls ReleaseComObject until the runtime reference count reaches 0, so every reference this
    ''' process holds to the object is dropped. Nothing and non-COM objects are ignored, and any
    ''' exception from the release is swallowed.
    ''' </summary>
    Private Sub MRComObject(ByVal objCom As Object)
        Try
            If Not objCom Is Nothing Then
                If Marshal.IsComObject(objCom) Then
                    While Marshal.ReleaseComObject(objCom) > 0
                    End While
                End If
            End If

        Catch

        Finally
            objCom = Nothing
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' モードに応じて、各ボタンの背景画像を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetModeImage()
        ' Applies the background image for the current ColorMode: the common image to the two
        ' calendar buttons and the operate image to print, preview, save and back.
        Dim iColorMode As ColorModeIndex
        iColorMode = ColorMode
        '共通ボタン
        cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iColorMode)
        cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iColorMode)
        '実行ボタン(タイプ(1))
        cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
        cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
        cmdSave.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)
        '戻るボタン
        cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iColorMode)

    End Sub


End Class
