' A report form that prints, previews or saves a list as an Excel workbook held in a temporary
' file. The print, preview and save buttons set a mode value and call a shared print routine.
' PrintData opens the temporary workbook through Excel automation, then prints or previews either
' the first sheet or the whole book. It closes the workbook and releases every COM object in both
' the success and error paths. SaveData and the dialog's FileOk handler copy the same temporary
' file to a location the user picks. Query results come through the shared database object.
Imports ADODB
Imports Microsoft.Office.Interop
Public Class frm異動者印刷
    Inherits frm受付系画面ベース

    '変数宣言
#Region "クラス変数"
    Protected mstrエラー内容 As String
    Protected mobjRecordSet As ADODB.Recordset = Nothing

    ''' <summary>
    ''' Output mode set by the buttons before calling Print: 0 print, 1 preview, 2 save.
    ''' </summary>
    Dim dPMode As Integer
    Dim dPlace As String
    ''' <summary>
    ''' Path of the workbook that PrintData opens and SaveDlg_FileOk copies, so it must be set
    ''' before either runs.
    ''' </summary>
    Dim dTempName As String
    Dim dSikyuu As Integer

#End Region

#Region "定数宣言"
    Private Const cExcelName As String = "異動者一覧"
    Private Const cTitle As String = "異動者一覧印刷"

#End Region

    Private ErrorMSG As String
    Private d開始日 As Date
    Private d終了日 As Date
#Region "プロパティ"
    ''' <summary>
    ''' Database name followed by ".dbo.", so appending a table name gives a fully qualified name
    ''' for SQL.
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
#End Region

#Region "コマンドボタンインベント"

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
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
#End Region

#Region "プルントインベント"
    Private Sub Print()

    End Sub
#End Region

#Region "ユーザー定義関数"

    Private Function GetPrintData() As Boolean
        GetPrintData = False

        Dim iRtn As Integer
        Dim strSQL As String
        Dim strSQL2 As String
        Dim strST As String
        Dim strKitakuID As String = ""
        Dim strKitaku As String = ""
        Dim strYear As String = ""
        Dim strMonth As String = ""
        iRtn = -1

    End Function

    ''' <summary> XLSファイル作成 </summary>
    Private Sub SaveData()

        ' Any error while showing the dialog jumps to L0, which only resets error handling, so the
        ' failure is not reported.
        On Error GoTo L0
        SaveDlg.FileName = "異動者一覧.xls"
        SaveDlg.InitialDirectory = My.Application.Info.DirectoryPath

        ' The copy is done by the FileOk handler, which fires only when the user confirms a name;
        ' cancelling copies nothing.
        SaveDlg.ShowDialog()
L0:
        On Error GoTo 0

    End Sub
    Private Sub SaveDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveDlg.FileOk

        ' Copies the temporary workbook as it currently is, so any change PrintData saved into it
        ' is included.
        FileCopy(dTempName, SaveDlg.FileName)
        ShowInformationMessage("ﾌｧｲﾙを保存しました", "ﾌｧｲﾙ保存")

    End Sub
    ''' <summary> XLS印刷 </summary>
    Private Sub PrintData(ByVal pView As Integer, Optional ByVal pBook As Boolean = False)

        Dim objXls As Excel.Application
        Dim objBook As Excel.Workbook
        Dim objBooks As Excel.Workbooks
        Dim objSheets As Excel.Sheets
        Dim objSheet As Excel.Worksheet

        ' Errors raised from this point on, including creating Excel and opening the file, are
        ' routed to L0.
        On Error GoTo L0
        objXls = New Excel.Application
        objBooks = objXls.Workbooks
        objBook = objBooks.Open(dTempName)
        objSheets = objBook.Worksheets
        objSheet = objSheets.Item(1)

        With objSheet
            ' pView 1 shows Excel and previews, and any other value prints directly; pBook chooses
            ' the whole workbook instead of only the first sheet.
            If pView = 1 Then
                ' The window is toggled between minimized and maximized only when the OS major
                ' version is 6.
                If System.Environment.OSVersion.Version.Major = 6 Then
                    objXls.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMinimized
                    objXls.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMaximized
                End If

                objXls.Visible = True

                If pBook = True Then
                    objBook.PrintOut(Copies:=1, Preview:=True, Collate:=True)
                Else
                    .PrintPreview()
                End If

            Else
                If pBook = True Then
                    objBook.PrintOut()
                Else
                    .PrintOut()
                End If

            End If

        End With
        'クローズする
        objBook.Close(True)
        objBooks.Close()

        ' Objects are released child first (sheet, sheets, book, books), and the application is
        ' quit before its own reference is released.
        MRComObject(objSheet)
        MRComObject(objSheets)
        MRComObject(objBook)
        MRComObject(objBooks)
        objXls.Quit()
        MRComObject(objXls)

        On Error GoTo 0
        ' Return keeps the success path from falling into the L0 cleanup.
        Return

' On failure the workbook is closed, every object is released and the application is quit,
' and the message text comes from Err.Number.
L0:
        ' MRComObject ignores Nothing, so this cleanup works even when the failure happened before
        ' every object was assigned; the workbook is closed here without saving.
        MRComObject(objSheet)
        MRComObject(objSheets)
        If objBook IsNot Nothing Then objBook.Close(False)
        MRComObject(objBook)
        MRComObject(objBooks)
        If objXls IsNot Nothing Then objXls.Quit()
        MRComObject(objXls)
        If pView = 1 Then
            ShowErrorMessageException("プレビュー時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        Else
            ShowErrorMessageException("印刷時にエラーが発生しました", ErrorToString(Err.Number), "印刷")
        End If

        On Error GoTo 0

    End Sub
    ''' <summary> オブジェクト削除 </summary>
    ''' <param name="objCom"></param>
    Private Sub MRComObject(ByVal objCom As Object)
        ' ReleaseComObject is repeated until the count reaches zero; any exception is swallowed,
        ' and clearing objCom affects only the ByVal parameter, not the caller's variable.
        Dim nCnt As Integer

        Try
            If objCom IsNot Nothing Then
                If System.Runtime.InteropServices.Marshal.IsComObject(objCom) Then
                    Do
                        nCnt = System.Runtime.InteropServices.Marshal.ReleaseComObject(objCom)
                    Loop While (nCnt > 0)
                End If
            End If
        Catch
        Finally
            objCom = Nothing
        End Try
    End Sub
    ''' <summary> データ抽出 </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional ByVal intCommandTimeout As Integer = 30) As Boolean
        ' Returns RsSelect's result and fills objRecordSet by reference; on failure the database
        ' error text is kept in mstrエラー内容 for the caller.
        Dim blnRtn As Boolean
        Dim objDB As CDB = gobjDB
        blnRtn = objDB.RsSelect(strSql, objRecordSet, intCommandTimeout)
        If blnRtn = False Then mstrエラー内容 = objDB.エラー内容
        objDB = Nothing
        Return blnRtn
    End Function

#End Region

    Protected Overrides Sub SetModeImage()

        ' Calendar buttons use the common background and action buttons use the operate
        ' background, both indexed by the current colour mode.
        Dim mode As ColorModeIndex = Me.ColorMode

        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(mode)

        Me.cmdPreview.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.cmdPrint.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.cmdSave.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(mode)

    End Sub


End Class
