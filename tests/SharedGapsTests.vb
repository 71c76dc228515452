' Rules of CIni情報 (src/CIni.vb) that rest on the shared names of mdlConstant: the recipient database
' follows the mode of the logged-in user, and a missing 起動種別 leaves the login mode open.
Public Class SharedGapsTests

    Private Shared Function ReadIni(ByVal strText As String) As CIni情報
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "SharedGapsTests_" & Guid.NewGuid().ToString("N") & ".ini")
        File.WriteAllText(strPath, strText)
        Dim objIni As New CIni情報()
        ' The settings file is fixed to the program's folder; the test reads its own copy instead.
        GetType(CIni情報).GetField("mstrIni", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(objIni, strPath)
        Try
            Assert.True(objIni.取得())
        Finally
            File.Delete(strPath)
        End Try
        Return objIni
    End Function

    <Fact>
    Public Sub DB_DatabaseJ_follows_the_system_mode()
        Dim objIni As CIni情報 = ReadIni("[DB]" & vbCrLf & "DatabaseJ=recipient" & vbCrLf & "DatabaseJK=recipient_child" & vbCrLf)
        Dim intSaved As Integer = mdlメイン.gSystemMode
        Try
            mdlメイン.gSystemMode = cモード.c定額
            Assert.Equal("recipient", objIni.DB_DatabaseJ)
            mdlメイン.gSystemMode = cモード.c子育て
            Assert.Equal("recipient_child", objIni.DB_DatabaseJ)
            Assert.Equal("recipient", objIni.DB_DatabaseJR)
        Finally
            mdlメイン.gSystemMode = intSaved
        End Try
    End Sub

    <Fact>
    Public Sub Missing_起動種別_leaves_the_mode_choice_open()
        Dim objIni As CIni情報 = ReadIni("[DB]" & vbCrLf & "DatabaseJ=recipient" & vbCrLf)
        Assert.Equal(CInt(mdlConstant.EnumPC起動.取扱い設定なし), objIni.起動種別)
        ' Without DatabaseJK the child mode reads the same recipient database.
        Assert.Equal("recipient", objIni.DB_DatabaseJK)
    End Sub

End Class
