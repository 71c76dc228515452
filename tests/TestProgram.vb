' What Sub Main of mdlメイン (src/mdlメイン.vb) sets up before the main menu, for the tests that run
' the program's screens and classes in this process: kyuufu.ini beside the tests, the database
' it names (db/setup.sh builds it), the maintenance of Cデータベース関連定義, the history tables
' of C受付履歴管理 and the seeded user admin at place 1 in mode 0. The connection is opened anew
' each time, since another test may have closed the one it left behind; the one before is closed,
' so that a run doesn't use up the server's connections.
Friend Module TestProgram

    ' The screens' private members, as the tests reach them.
    Friend Const Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    Friend Sub Start(Optional ByVal intSystemMode As Integer = 0)
        gobjErrorLog = New Cエラーログ出力()
        gobjIni情報 = New CIni情報()
        Assert.True(gobjIni情報.取得(), gobjIni情報.エラー内容)
        Try
            If gobjDB IsNot Nothing Then gobjDB.CloseDataBase()
        Catch ex As Exception
            ' A test that failed may have left a command running on it: it is left behind then.
        End Try
        gobjDB = New CDB()
        gobjDB.ConServer = gobjIni情報.DB_Server
        gobjDB.ConDatabase = gobjIni情報.DB_DatabaseU
        gobjDB.ConUserID = gobjIni情報.DB_User
        gobjDB.ConPassword = gobjIni情報.DB_Password
        Assert.True(gobjDB.OpenDataBase(), gobjDB.エラー内容)
        gobjDBRelate = New Cデータベース関連定義
        gobjDBRelate.MaintenanceDatabase()
        gobjHistory = New C受付履歴管理
        Assert.True(gobjHistory.InitializeHistoryTableInfo(), gobjHistory.ErrorMessage)
        gobjユーザー = New Cユーザー管理.stユーザー With {.ユーザーID = "admin", .パスワード = "admin", .ユーザー区分 = "1"}
        g受付場所コード = "1"
        g受付場所名 = "本庁舎"
        System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
        gSystemMode = intSystemMode
        SetgDateDatum()
    End Sub

    Friend Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    Friend Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Flags).SetValue(target, value)
    End Sub

    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Flags).Invoke(target, args)
    End Function

    ' The text of Mono's message box (its msgbox_text), or the caption of another modal form.
    Friend Function MessageText(ByVal box As System.Windows.Forms.Form) As String
        Dim text As Reflection.FieldInfo = box.GetType().GetField("msgbox_text", Flags)
        Return If(text Is Nothing, box.Text, CStr(text.GetValue(box)))
    End Function

    ' A statement of a test's own set-up or clean-up.
    Friend Sub Execute(ByVal strSQL As String)
        Assert.True(gobjDB.DbExecute(strSQL), gobjDB.エラー内容)
    End Sub

    ' The first column of the first row, Nothing where there is no row.
    Friend Function ReadValue(ByVal strSQL As String) As Object
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect(strSQL, rs), gobjDB.エラー内容)
        Try
            Return If(rs.EOF, Nothing, rs.Fields(0).Value)
        Finally
            rs.Close()
        End Try
    End Function

End Module
