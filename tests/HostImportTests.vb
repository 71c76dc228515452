' ホストデータ取り込み (住基データ): a small register file, written by the test in the layout the
' shipped settings give (項目名 Y1: each item's column is its 先頭), is read through the screen
' and written into 個人情報; a line the checks refuse is reported and left out. Runs against the
' database that kyuufu.ini names, with every message box answered by its first button.
Imports System.Windows.Forms

Public Class HostImportTests

    ' The program's globals as Sub Main and the login leave them, for a staff user who may update.
    Private Shared Sub Ready()
        gSystemMode = cモード.c定額
        gobjユーザー = New Cユーザー管理.stユーザー With {.ユーザーID = "test", .ユーザー区分 = "2"}
        If gobjDB IsNot Nothing Then Return
        gobjErrorLog = New Cエラーログ出力()
        gobjIni情報 = New CIni情報()
        Assert.True(gobjIni情報.取得(), gobjIni情報.エラー内容)
        Dim db As New CDB()
        db.ConServer = gobjIni情報.DB_Server
        db.ConDatabase = gobjIni情報.DB_DatabaseU
        db.ConUserID = gobjIni情報.DB_User
        db.ConPassword = gobjIni情報.DB_Password
        Assert.True(db.OpenDataBase, db.エラー内容)
        gobjDB = db
        gobjDBRelate = New Cデータベース関連定義
        gobjDBRelate.MaintenanceDatabase()
    End Sub

    ' Person numbers no earlier run used: base + 1, base + 2, ...
    Private Shared Function NewNumbers() As Long
        Return 800000000L + (Date.UtcNow.Ticks \ TimeSpan.TicksPerSecond Mod 10000000L) * 10L
    End Function

    ' One CSV line per person: each value goes to the column that the shipped setting of its item
    ' code names (属性５, 先頭); items the person does not give stay empty.
    Private Shared Function WriteRegister(ByVal people As List(Of Dictionary(Of String, String))) As String
        Dim settings As New Cホストデータ管理(Cホストデータ管理.取り込みデータ種別enum.住基データ)
        Assert.True(settings.取込項目検索(), settings.エラー内容)
        Dim columns As New Dictionary(Of String, Integer)
        For i As Integer = 0 To settings.取込項目件数 - 1
            If settings(i).先頭位置 <> "" Then columns(settings(i).項目CD) = CInt(settings(i).先頭位置)
        Next
        Dim lines As New List(Of String)
        For Each one In people
            Dim fields(columns.Values.Max() - 1) As String
            For Each code In columns.Keys
                fields(columns(code) - 1) = If(one.ContainsKey(code), one(code), "")
            Next
            lines.Add(String.Join(",", fields))
        Next
        Dim file As String = Path.Combine(Path.GetTempPath(), "host_" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, lines, Text.Encoding.UTF8)
        Return file
    End Function

    Private Shared Function Person(ByVal no As Long, ByVal name As String, ByVal sex As String,
                                   ByVal birth As String, ByVal relation As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"001", no.ToString}, {"002", "0"}, {"106", (no \ 10L).ToString}, {"801", no.ToString("000000000000")},
            {"011", "取込　" & name}, {"012", "トリコミ　" & name}, {"013", sex}, {"014", birth},
            {"107", relation}, {"104", "見本市本町一丁目1番1号"}, {"201", "20000401"}, {"901", "1"},
            {"911", "0"}, {"931", "0"}}
    End Function

    ' The imported person, read back through the register's own search (Nothing when absent).
    Private Shared Function Row(ByVal no As Long) As C選挙人台帳管理.st選挙人台帳?
        Dim ledger As New C選挙人台帳管理 With {.国籍区分 = C選挙人台帳管理.国籍区分enum.日本人}
        Assert.True(ledger.台帳データ検索_個人番号指定(New String() {no.ToString}), ledger.エラー内容)
        Dim found As New C選挙人台帳管理.st選挙人台帳
        If ledger.台帳検索データ取得(found) Then Return Nothing
        Return found
    End Function

    ' What the reference screen showed at the end of an import.
    Private Structure Result
        Dim 正常件数 As String
        Dim エラー件数 As String
        Dim エラーメッセージ As String
    End Structure

    ' Opens the import screen (Load and Shown read the shipped settings into the grid), points it
    ' at the file and presses 取り込み, while a timer answers each box the screens open.
    Private Shared Function Import(ByVal file As String) As Result
        ' The import's log goes to Log under the program's folder (the runner's, here).
        Directory.CreateDirectory(Path.Combine(New ApplicationServices.ApplicationBase().Info.DirectoryPath, "Log"))
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If box.Modal Then box.Controls.OfType(Of Button)().First().PerformClick()
                                   Next
                               End Sub
        Dim screen As New frmホストデータ取り込み(Cホストデータ管理.取り込みデータ種別enum.住基データ)
        timer.Start()
        Try
            screen.Show()
            For i As Integer = 1 To 50
                Application.DoEvents()
            Next
            Assert.True(screen.cmd取り込み.Enabled, "the settings were not shown")
            screen.txtデータファイル.Text = file
            screen.optファイル形式_ＣＳＶ.Checked = True
            screen.opt文字コード_UTF.Checked = True
            screen.chk登録済みデータ削除.Checked = False
            screen.chk異常データ表示.Checked = True
            screen.cmd取り込み.PerformClick()
            Dim view = Application.OpenForms.OfType(Of frm取込データ参照)().Single()
            Dim shown As New Result With {.正常件数 = view.lbl正常件数.Text, .エラー件数 = view.lblエラー件数.Text,
                                          .エラーメッセージ = view.エラーメッセージ()}
            view.Close()
            Return shown
        Finally
            timer.Stop()
            timer.Dispose()
            screen.Close()
            IO.File.Delete(file)
        End Try
    End Function

    <Fact>
    Public Sub ホストデータ取り込み_writes_the_two_people_of_a_register_file_into_個人情報()
        Ready()
        Dim no As Long = NewNumbers()
        Dim shown = Import(WriteRegister(New List(Of Dictionary(Of String, String)) From {
            Person(no + 1, "一郎", "1", "19700401", "1"), Person(no + 2, "花子", "2", "19721115", "2")}))

        Assert.Equal("2", shown.正常件数)
        Assert.Equal("", shown.エラーメッセージ)
        Dim first = Row(no + 1)
        Dim second = Row(no + 2)
        Assert.True(first.HasValue AndAlso second.HasValue, "a person is missing from 個人情報")
        Assert.Equal("取込　一郎", first.Value.漢字氏名)
        Assert.Equal(New Date(1972, 11, 15), CDate(second.Value.生年月日))
        Assert.Equal("2", second.Value.性別)
        Assert.Equal((no \ 10L).ToString, second.Value.世帯コード)
        Assert.Equal("2", second.Value.続柄コード)
    End Sub

    <Fact>
    Public Sub ホストデータ取り込み_refuses_a_line_whose_birth_date_does_not_read_and_takes_the_rest()
        Ready()
        Dim no As Long = NewNumbers()
        Dim shown = Import(WriteRegister(New List(Of Dictionary(Of String, String)) From {
            Person(no + 1, "三郎", "1", "19801345", "1"), Person(no + 2, "四郎", "1", "19800501", "4")}))

        Assert.Equal("1", shown.正常件数)
        Assert.Equal("1 (1)", shown.エラー件数)
        Assert.Contains("指定された日付形式と異なる日付データがあります。", shown.エラーメッセージ)
        Assert.False(Row(no + 1).HasValue, "the refused line was written")
        Assert.True(Row(no + 2).HasValue, "the good line was not written")
    End Sub

End Class
