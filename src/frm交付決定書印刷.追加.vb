Imports ADODB

''' <summary>
''' What frm交付決定書印刷 (交付通知書印刷) uses and its other files do not hold: its data structures,
''' the recordset and settings fields, the database name prefixes, the summary and detail steps that
''' Print calls, the CSV output, and the handlers of its buttons, check boxes and options.
''' </summary>
Partial Public Class frm交付決定書印刷
    Inherits frm受付系画面ベース

#Region "定義"
    ''' <summary>
    ''' One person (detail path) or one household (summary path) as read by GetPrintDataMeisai or
    ''' copied from mdlACPrin.pKyuufuData by GetPrintData2.
    ''' </summary>
    Private Structure KYUUFU_DATA
        Dim 種別コード As Integer
        Dim 国籍区分 As Integer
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
        Dim 給付額区分 As Integer
        Dim 辞退フラグ As Integer
        Dim バーコード As String
        Dim 個人番号 As Long
        Dim 氏名カナ As String
        Dim 生年月日値 As String
        Dim 送付先氏名 As String
        Dim 送付先あり As Boolean
        Dim 金融機関コード As String
        Dim 支店コード As String
        Dim 住所コード As String
        Dim 市内外 As Integer
        Dim 現住所1 As String
        Dim 現住所2 As String
        Dim 基準日郵便番号 As String
        Dim 基準日住所１ As String
        Dim 基準日住所２ As String
        Dim 本世帯コード As String
        Dim 住民区分 As String
        Dim 世帯人数 As String
        Dim 受付日 As String
        Dim 不支給区分 As String
        Dim 表示順 As Integer
        Dim 消除フラグ As Integer
        Dim 申請加算情報 As String
        Dim 加算対象番号 As String
        Dim 簡易書留引受番号 As String
        Dim 生計同一 As Boolean
        Dim みなし扶養 As Boolean
    End Structure

    ''' <summary>
    ''' One row of the 交付通知書 table. Print sorts the rows by ソート, which MakePrintData sets on
    ''' every row.
    ''' </summary>
    Private Structure PRINT_DATA
        Implements IComparable
        Dim バーコード As String
        Dim カスタマーバーコード As String
        Dim 郵便番号 As String
        Dim 住所コード As String
        Dim 住所1 As String
        Dim 住所2 As String
        Dim 住所3 As String
        Dim 住所4 As String
        Dim cb住所1 As String
        Dim CSV住所１ As String
        Dim CSV住所２ As String
        Dim 基準日住所１ As String
        Dim 基準日住所２ As String
        Dim 送付氏名1 As String
        Dim 送付氏名2 As String
        Dim 送付氏名3 As String
        Dim CSV送付氏名 As String
        Dim 給付額計 As String
        Dim 発送日 As String
        Dim 審査日 As String
        Dim 振込予定日 As String
        Dim 振込み日 As String
        Dim 銀行名 As String
        Dim 支店名 As String
        Dim 金融機関名 As String
        Dim 金融機関コード As String
        Dim 支店コード As String
        Dim 口座種目 As String
        Dim 口座種別コード As String
        Dim 口座番号 As String
        Dim 口座名義人 As String
        Dim 給付区分 As String
        Dim 文書管理番号 As String
        Dim 簡易書留引受番号 As String
        Dim 代表者番号 As Long
        Dim 世帯コード As Long
        Dim 国籍区分 As Integer
        Dim 本世帯コード As String
        Dim 世帯人数 As String
        Dim 市内外 As Integer
        Dim ソート As String

        Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return String.CompareOrdinal(Me.ソート, DirectCast(obj, PRINT_DATA).ソート)
        End Function
    End Structure

    ''' <summary>実施機関情報 (v項目名_自治体 キー１ 1 to 6), filled by GetPrintDataMeisai.</summary>
    Private Structure JITITAI_DATA
        Dim 市区町村名 As String
        Dim 市区町村長氏名 As String
        Dim 市区町村長役職 As String
        Dim 申請期限日 As String
        Dim 問合せ先 As String
        Dim 問合せ先電話 As String
    End Structure
#End Region

#Region "変数"
    ''' <summary>メインRecordSet</summary>
    Protected mobjRecordSet As ADODB.Recordset = Nothing
    Private dServerNow As Date
    ''' <summary>回数情報 (項目名 66): 回数, 期間1, 期間2.</summary>
    Private d回数 As String
    Private d期間1 As String
    Private d期間2 As String
    ''' <summary>True while 再印刷/再プレビュー runs: notices already sent are taken too.</summary>
    Private dRePrint As Boolean
#End Region

    ''' <summary>The 支給番号 of the household that pバーコード names, shown when opened for it.</summary>
    Public p支給番号 As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>True once a run has recorded its dispatch dates.</summary>
    Public ReadOnly Property IsUpdated() As Boolean
        Get
            Return mIsUpdated
        End Get
    End Property

    ''' <summary>
    ''' Opened for one household (pバーコード set by the caller), the screen shows that household's
    ''' 支給番号 over the period boxes and offers 再プレビュー and 再印刷.
    ''' </summary>
    Private Sub frm交付決定書印刷_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not String.IsNullOrEmpty(pバーコード) Then
            Me.pnl出力分印刷.Top = 53
            Me.pnl出力分印刷.Left = 5
            Me.pnl出力分印刷.Visible = True
            Me.cmdRePreview.Visible = True
            Me.cmdRePrint.Visible = True
        End If
        Me.lbl支給番号.Text = Me.p支給番号
    End Sub

    ''' <summary>Cross-database prefix of the reception database, such as "Udb.dbo.".</summary>
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return mdlメイン.gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    ''' <summary>Cross-database prefix of the recipients' database.</summary>
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            Return mdlメイン.gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    ''' <summary>Cross-database prefix of the database that holds ASFN_税非課.</summary>
    Friend ReadOnly Property RQ物理名() As String
        Get
            Return mdlメイン.gobjIni情報.DB_DatabaseRQ & ".dbo."
        End Get
    End Property

    ''' <summary>
    ''' The 不支給決定通知書 (layout 3) is asked for: 審査OK分(全員不支給) or 一部不支給 is checked.
    ''' </summary>
    Private ReadOnly Property 不交付通知出力() As Boolean
        Get
            Return chk1_5.Checked OrElse chk1_7.Checked
        End Get
    End Property

    ''' <summary>
    ''' Summary path (書式「合計」): the households of the detail query, each by its representative's
    ''' row, which carries the household's address, total and account.
    ''' </summary>
    Private Function GetPrintData() As Boolean
        If Not GetPrintDataMeisai() Then Return False
        dKyuufuData.RemoveAll(Function(k) k.個人番号 <> k.代表者番号)
        pRecordCount = dKyuufuData.Count - 1
        If pRecordCount < 0 Then
            ErrorMSG = "該当する給付情報が取得できませんでした"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Detail path (書式「明細」): one notice row per person of GetPrintDataMeisai; the rows of a
    ''' household share its barcode (照会番号 in the print table).
    ''' </summary>
    Private Sub MakePrintDataMeisai()
        MakePrintData()
    End Sub

    ''' <summary>The detail rows go to the same 交付通知書 table as the summary rows.</summary>
    Private Function SetPrintDataMeisai(ByVal pFlg As String, ByVal pPrint As String) As Boolean
        Return SetPrintData(pFlg, pPrint)
    End Function

    ''' <summary>
    ''' Writes dPrintData to 交付決定通知書.CSV next to the program (UTF-8, a header line, then one line
    ''' per row). Returns False when the file cannot be written.
    ''' </summary>
    Private Function MakeCSVFile() As Boolean
        Dim ファイル名 As String = My.Application.Info.DirectoryPath & "\交付決定通知書.CSV"
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("バーコード,郵便番号,住所１,住所２,送付氏名,給付額計,発送日,審査日,振込予定日,金融機関名,口座種目,口座番号,口座名義人")
        For Each p As PRINT_DATA In dPrintData
            Dim 項目() As String = {p.バーコード, p.郵便番号, p.CSV住所１, p.CSV住所２, p.CSV送付氏名, p.給付額計, p.発送日, p.審査日,
                                  p.振込予定日, p.金融機関名, p.口座種目, p.口座番号, p.口座名義人}
            sb.AppendLine(String.Join(",", 項目.Select(Function(v) """" & If(v, "").Replace("""", """""") & """").ToArray()))
        Next
        Try
            System.IO.File.WriteAllText(ファイル名, sb.ToString(), New System.Text.UTF8Encoding(False))
            Return True
        Catch ex As Exception
            mstrエラー内容 = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>The CSV of the municipality with its own format: the same columns.</summary>
    Private Function MakeCSVFileFUNA() As Boolean
        Return MakeCSVFile()
    End Function

#Region "イベント"
    Private Sub cmdPreview_Click(sender As Object, e As EventArgs) Handles cmdPreview.Click
        dPMode = "1" 'プレビュー
        Call Print()
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        dPMode = "0" '印刷
        Call Print()
    End Sub

    ''' <summary>再プレビュー / 再印刷: the same run, taking notices that were sent already too.</summary>
    Private Sub cmdRePrint_Click(sender As Object, e As EventArgs) Handles cmdRePreview.Click, cmdRePrint.Click
        dPMode = If(sender Is cmdRePreview, "1", "0")
        dRePrint = True
        Try
            Call Print()
        Finally
            dRePrint = False
        End Try
    End Sub

    ''' <summary>テスト出力: a preview run that records no dispatch date.</summary>
    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click
        dPMode = "1"
        dTest = True
        Try
            Call Print()
        Finally
            dTest = False
        End Try
    End Sub

    Private Sub cmd戻る_Click(sender As Object, e As EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>Each calendar button puts the date picked in frmカレンダー into its own box.</summary>
    Private Sub cmdカレンダー_Click(sender As Object, e As EventArgs) Handles cmdカレンダー開始.Click, cmdカレンダー終了.Click,
            cmdカレンダー発送日.Click, cmdカレンダー振込予定.Click, cmdカレンダー支給決定.Click
        Dim t As TextBox
        If sender Is cmdカレンダー開始 Then
            t = txt日付開始
        ElseIf sender Is cmdカレンダー終了 Then
            t = txt日付終了
        ElseIf sender Is cmdカレンダー振込予定 Then
            t = txt振込予定日
        ElseIf sender Is cmdカレンダー支給決定 Then
            t = txt支給決定日
        Else
            t = txt発送日
        End If

        Dim f As New frmカレンダー
        Dim 日付 As Date
        If C日付.TryParse(t.Text, 日付) Then
            f.選択日付 = 日付
        End If
        If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            t.Text = C日付.和暦変換(f.選択日付, "gy年M月d日")
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' 交付予定通知 takes the planned transfer date from its box; 交付決定通知 takes the decision
    ''' date, so each shows its own date box.
    ''' </summary>
    Private Sub optType1_CheckedChanged(sender As Object, e As EventArgs) Handles optType1_1.CheckedChanged, optType1_2.CheckedChanged
        fram振込予定日.Visible = optType1_1.Checked
        fram支給決定日.Visible = optType1_2.Checked
    End Sub

    ''' <summary>
    ''' The period is read against 審査日, 振込予定日 (振込み日 for 交付決定通知) or 口座登録日: whichever
    ''' is chosen, the period boxes and their calendars are in use.
    ''' </summary>
    Private Sub optType2_CheckedChanged(sender As Object, e As EventArgs) Handles optType2_1.CheckedChanged, optType2_2.CheckedChanged, optType2_3.CheckedChanged
        Dim 期間 As Boolean = optType2_1.Checked OrElse optType2_2.Checked OrElse optType2_3.Checked
        txt日付開始.Enabled = 期間
        txt日付終了.Enabled = 期間
        cmdカレンダー開始.Enabled = 期間
        cmdカレンダー終了.Enabled = 期間
    End Sub

    ''' <summary>
    ''' 現金支給 has no account and no transfer date: only the 交付決定通知 can be printed for it.
    ''' </summary>
    Private Sub optType3_CheckedChanged(sender As Object, e As EventArgs) Handles optType3.CheckedChanged
        If optType3.Checked Then optType1_2.Checked = True
        optType1_1.Enabled = Not optType3.Checked
    End Sub

    ''' <summary>
    ''' 審査OK分(全員不支給) prints the 不支給決定通知書, for which the other state boxes do not count.
    ''' </summary>
    Private Sub chk1_5_CheckedChanged(sender As Object, e As EventArgs) Handles chk1_5.CheckedChanged
        For Each c As CheckBox In {chk1_1, chk1_2, chk1_3, chk1_4, chk1_6}
            If chk1_5.Checked Then c.Checked = False
            c.Enabled = Not chk1_5.Checked
        Next
    End Sub

    ''' <summary>CSV output writes a file: no PDF data and no preview; the print button becomes 出力.</summary>
    Private Sub chkCSV_CheckedChanged(sender As Object, e As EventArgs) Handles chkCSV.CheckedChanged
        If chkCSV.Checked Then chkPDF.Checked = False
        chkPDF.Enabled = Not chkCSV.Checked
        cmdPreview.Enabled = Not chkCSV.Checked
        cmdPrint.Text = If(chkCSV.Checked, "    出力", "    印刷")
    End Sub

    ''' <summary>PDF output only fills the print database: no CSV and no preview.</summary>
    Private Sub chkPDF_CheckedChanged(sender As Object, e As EventArgs) Handles chkPDF.CheckedChanged
        If chkPDF.Checked Then chkCSV.Checked = False
        chkCSV.Enabled = Not chkPDF.Checked
        cmdPreview.Enabled = Not chkPDF.Checked
    End Sub
#End Region

End Class
