' Appends error records to one log file in a Log folder beside the application executable.
' WriteErrorMessage builds a record from a header (delimiter, time, user ID, and the caption of
' the nearest open form on the call stack), then the title and the message, and passes it to
' writeLogText. writeLogText creates the folder and file on demand and appends the record.
' mDirectry and mFilePath are resolved on the first write and then kept, so later records from the
' same instance go to the same file until Clear resets them.
Option Explicit On
Option Strict On

Imports System
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Public Class Cエラーログ出力

#Region "定数群(Const)"
    ''' <summary>
    ''' ログファイルを出力するフォルダー名
    ''' </summary>
    Private Const FILE_DIRECTRY As String = "Log"
    ''' <summary>
    ''' ログファイル名
    ''' </summary>
    Private Const FILE_NAME As String = "エラーログ"
    ''' <summary>
    ''' ファイル名出力時の日付形式
    ''' </summary>
    Private Const FILE_NAME_TIME_FORMAT As String = "yyyyMMdd_HHmmss"
    ''' <summary>
    ''' ログファイル1ファイルの拡張子
    ''' </summary>
    Private Const FILE_EXTENSION As String = ".log"
    ''' <summary>
    ''' ログファイル1記録の区切り文字
    ''' </summary>
    Private Const MESSAGE_DELIMITER As String = "--------------------"
    ''' <summary>
    ''' ヘッダー項目「発生時刻」
    ''' </summary>
    Private Const MESSAGEHEADER_TIME As String = "発生時刻"
    ''' <summary>
    ''' ヘッダー項目「ユーザーID」
    ''' </summary>
    Private Const MESSAGEHEADER_USER As String = "ユーザーID"
    ''' <summary>
    ''' ヘッダー項目「呼出元画面」
    ''' </summary>
    Private Const MESSAGEHEADER_CALLER As String = "呼出元画面"
    ''' <summary>
    ''' ログファイル出力時の日付形式
    ''' </summary>
    Private Const DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
    ''' <summary>
    ''' ユーザーID記録時、ログインしていない場合に入力される文字列
    ''' </summary>
    Private Const USER_NOTLOGIN As String = "(ログイン実施前)"

#End Region

#Region "宣言部"
    ''' <summary>
    ''' ログファイル出力フォルダー
    ''' </summary>
    Private mDirectry As String
    ''' <summary>
    ''' ログファイル出力先
    ''' </summary>
    Private mFilePath As String
    ''' <summary>
    ''' ログ記録（試行含む）があったならば
    ''' </summary>
    Private mIsWrited As Boolean
#End Region

#Region "コンストラクタ/初期化"

    ''' <summary>
    ''' 新しいインスタンスを生成します。
    ''' </summary>
    Public Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' Clear also resets mIsWrited, so the next record starts a file resolved afresh, and that
    ''' record gets no leading blank line.
    ''' </summary>
    Public Sub Clear()
        mDirectry = Nothing
        mFilePath = Nothing
        mIsWrited = False
    End Sub
#End Region

#Region "公開プロパティ"

#End Region

#Region "公開関数"
    ''' <summary>
    ''' エラーメッセージを記録する。
    ''' </summary>
    ''' <remarks>ヘッダーは「発生時刻」「ユーザーID」「呼出元画面」</remarks>
    Public Sub WriteErrorMessage(ByRef strMessage As String, ByRef strTitle As String)
        Dim strCallerName As String
        Dim strHeader As String
        Dim strOutput As String

        '' ヘッダー項目の記録
        strHeader = MESSAGE_DELIMITER
        ' Each header line is label, tab, value, and the lines are joined by CRLF after the
        ' delimiter line.
        strHeader &= vbCrLf & MESSAGEHEADER_TIME & vbTab & C日付.西暦変換(DateTime.Now, DATETIME_FORMAT)

        ''   ユーザーID
        If Not String.IsNullOrEmpty(mdlメイン.gobjユーザー.ユーザーID) Then
            ' gobjユーザー is dereferenced directly, so it must exist even before login; only its
            ' ユーザーID may be empty.
            strHeader &= vbCrLf & MESSAGEHEADER_USER & vbTab & mdlメイン.gobjユーザー.ユーザーID
        Else
            strHeader &= vbCrLf & MESSAGEHEADER_USER & vbTab & USER_NOTLOGIN
        End If

        '' 呼出元画面の判定
        strCallerName = getCallerText()
        ' When no open form is found on the stack, the caller line is left out entirely rather
        ' than written empty.
        If Not String.IsNullOrEmpty(strCallerName) Then
            strHeader &= vbCrLf & MESSAGEHEADER_CALLER & vbTab & strCallerName
        End If

        ' The previous WriteLine already ended with CRLF, so this extra CRLF leaves one blank line
        ' between records; the first record in a file starts directly with the delimiter.
        If mIsWrited Then
            strOutput = vbCrLf & strHeader & vbCrLf
        Else
            ' The trailing CRLF here plus the CRLF placed before the title leaves a blank line
            ' between the header and the body.
            strOutput = strHeader & vbCrLf
        End If

        ' 本文の記録
        ''  タイトルの記録
        If Not String.IsNullOrEmpty(strTitle) Then strOutput &= vbCrLf & strTitle

        ''   メッセージの記録
        If Not String.IsNullOrEmpty(strMessage) Then strOutput &= vbCrLf & strMessage

        '' 記録実行
        writeLogText(strOutput)
    End Sub
#End Region

#Region "内部関数"

    ''' <summary>
    ''' メソッド実行元となった画面名を取得する。
    ''' </summary>
    ''' <remarks>
    ''' スタックトレースにより呼び出し元を遡って一番最初見つかった<see cref="Form"/>
    ''' を表示している場合、そのフォーム名を返す。
    ''' 表示している<see cref="Form"/>が見つからなかった場合、空文字を返す。
    ''' </remarks>
    Private Function getCallerText() As String
        Dim strCallerName As String = String.Empty
        ' Frame 0 is this method, so the search walks outward from the logger toward its callers,
        ' and the innermost matching form wins.
        Dim objTrace As New StackTrace(True)

        For indexCnt As Integer = 0 To objTrace.FrameCount - 1
            Dim strTypeName As String = objTrace.GetFrame(indexCnt).GetMethod.ReflectedType.Name
            ' OpenForms looks forms up by their Name, so a match needs the form's Name to equal
            ' its class name; the caption (Text) is what gets returned.
            Dim objForm As Form = Application.OpenForms(strTypeName)
            If objForm IsNot Nothing Then
                strCallerName = objForm.Text
                objForm = Nothing
                Exit For
            End If
        Next indexCnt
        objTrace = Nothing

        Return strCallerName
    End Function
    ''' <summary>
    ''' ログファイルに記録する。
    ''' </summary>
    ''' <returns>記録作業が成功したならば<c>True</c>、それ以外を<c>False</c>。</returns>
    Private Function writeLogText(ByRef strOutput As String) As Boolean
        ' Each later step runs only while this is still True; a caught exception in any step sets
        ' it False and skips the rest, so no exception leaves this method.
        Dim bolResult As Boolean = True         '' 処理成否結果

        '' ファイルのあるフォルダパスが判定保留ならば生成して下さい。
        If String.IsNullOrEmpty(mDirectry) Then
            mDirectry = Path.Combine(My.Application.Info.DirectoryPath, FILE_DIRECTRY)
        End If

        '' フォルダーが存在しない場合作成する。
        Dim objDirectory As New IO.DirectoryInfo(mDirectry)
        Try
            If Not objDirectory.Exists Then objDirectory.Create()
        Catch ex As Exception
            bolResult = False
        Finally
            objDirectory = Nothing
        End Try

        If bolResult Then
            '' ファイルパスが判定保留ならば作成して下さい。
            If String.IsNullOrEmpty(mFilePath) Then
                ' The file is named エラーログ, then the time in FILE_NAME_TIME_FORMAT, then .log,
                ' fixed by the first write of this instance.
                mFilePath = Path.Combine(mDirectry, FILE_NAME & C日付.西暦変換(DateTime.Now, FILE_NAME_TIME_FORMAT) & FILE_EXTENSION)
            End If

            '' ファイルが存在しない場合作成する。
            Dim objFile As New FileInfo(mFilePath)
            Dim objStream As FileStream = Nothing

            Try
                ' The created stream is disposed at once, leaving an empty file for the append
                ' below.
                If Not objFile.Exists Then objStream = objFile.Create()
            Catch ex As Exception
                bolResult = False
            Finally
                If objStream IsNot Nothing Then objStream.Dispose()
                objStream = Nothing
                objFile = Nothing
            End Try
        End If

        If bolResult Then
            If strOutput IsNot Nothing Then
                ' ファイル書込み
                Dim objRight As StreamWriter = Nothing

                Try
                    ' Append mode True; with Encoding.UTF8, the writer puts a byte order mark only
                    ' at the start of an empty file.
                    objRight = New StreamWriter(mFilePath, True, System.Text.Encoding.UTF8)
                    objRight.WriteLine(strOutput)
                    '' エラーメッセージへの記録にしたことを確認
                    mIsWrited = True
                Catch ex As Exception
                    bolResult = False
                Finally
                    If objRight IsNot Nothing Then
                        ' Closing flushes the record and releases the file, so it is not held open
                        ' between records.
                        objRight.Close()
                        objRight = Nothing
                    End If
                End Try
            End If
        End If

        Return bolResult
    End Function
#End Region

End Class
