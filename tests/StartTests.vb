Imports System.Text.RegularExpressions
Imports System.Windows.Forms

' The program's start (src/mdlメイン.vb, src/Cログイン処理.vb, the main menu src/frmメインメニュー*.vb).
Public Class StartTests

    ' Starts a copy of the built program with the given arguments and waits until the login it
    ' makes from the command line writes the chosen place and mode back to its kyuufu.ini
    ' (Cログイン処理.Login does so once a user is let in); then the program is stopped.
    Private Shared Function StartAndReadIni(ByVal strFolder As String, ByVal strArguments As String) As String
        Dim strIni As String = Path.Combine(strFolder, "kyuufu.ini")
        Dim strBefore As String = File.ReadAllText(strIni)
        Dim psi As New ProcessStartInfo("mono", "EturanKanri.exe " & strArguments) With {.WorkingDirectory = strFolder, .UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            Dim limit As Date = Date.Now.AddSeconds(90)
            Do While File.ReadAllText(strIni) = strBefore AndAlso Not p.HasExited AndAlso Date.Now < limit
                Threading.Thread.Sleep(200)
            Loop
            Threading.Thread.Sleep(500)
            If Not p.HasExited Then p.Kill()
            ' Gone before the next start, whose check against a second running copy would stop it.
            p.WaitForExit()
        End Using
        Return File.ReadAllText(strIni)
    End Function

    Private Shared Function Entry(ByVal strIni As String, ByVal strKey As String) As String
        Return Regex.Match(strIni, "(?m)^" & strKey & "=(.*?)\r?$").Groups(1).Value
    End Function

    <Fact>
    Public Sub Command_line_login_reads_four_arguments_or_one_comma_separated()
        Dim strProgram As String = Path.GetDirectoryName(GetType(mdlメイン).Assembly.Location)
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "eturan-start-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strFolder)
        Try
            For Each f As String In Directory.GetFiles(strProgram)
                File.Copy(f, Path.Combine(strFolder, Path.GetFileName(f)))
            Next
            Dim strIni As String = Path.Combine(strFolder, "kyuufu.ini")
            File.WriteAllText(strIni, Regex.Replace(File.ReadAllText(strIni), "(?m)^(受付場所|動作モード)=.*$", "$1=9"))

            ' User, password, place 2 (the second place: index 1) and mode 1 (子育て: STANDARD).
            Dim strAfter As String = StartAndReadIni(strFolder, "admin admin 2 1")
            Assert.Equal("1", Entry(strAfter, "受付場所"))
            Assert.Equal("1", Entry(strAfter, "動作モード"))

            ' One argument, split at commas: place 1 (index 0) and mode 0 (定額: EXTRA).
            strAfter = StartAndReadIni(strFolder, "admin,admin,1,0")
            Assert.Equal("0", Entry(strAfter, "受付場所"))
            Assert.Equal("0", Entry(strAfter, "動作モード"))
        Finally
            Directory.Delete(strFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_an_unknown_place()
        TestProgram.Start()
        Dim objLogin As New Cログイン処理()
        Assert.Equal(Cログイン処理.LoginState.ユーザー未検出, objLogin.Login("admin", "wrong", "1", True, False))
        Assert.Equal(String.Empty, objLogin.LoggedinUserID)
        Assert.Equal(Cログイン処理.LoginState.受付場所未検出, objLogin.Login("admin", "admin", "99", True, False))
    End Sub

    <Fact>
    Public Sub Read_only_user_sees_the_listed_menu_buttons_disabled()
        TestProgram.Start()
        Dim objSaved As Cユーザー管理.stユーザー = gobjユーザー
        gobjユーザー = New Cユーザー管理.stユーザー With {.ユーザーID = "madoguchi", .パスワード = "madoguchi", .ユーザー区分 = "5"}
        Try
            Using menu As New frmメインメニュー()
                menu.Show()
                Application.DoEvents()
                Assert.False(menu.cmd再発行.Enabled)
                Assert.False(menu.cmd振込データ出力.Enabled)
                Assert.False(menu.cmd詳細設定.Enabled)
                Assert.True(menu.cmd個別受付.Enabled)
                menu.Close()
            End Using
        Finally
            gobjユーザー = objSaved
        End Try
    End Sub

End Class
