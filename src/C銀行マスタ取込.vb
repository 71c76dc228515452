' Reads a Shift_JIS comma-separated file of bank and branch records, joins each branch row to its
' bank row by bank code, and replaces the whole content of one database table with the result.
' ReadTextData passes each line through analyzeTextDataLine and saveTempTextDataLine into a bank
' list and a branch list. convertTextDataIntoTable turns the branch list into six-column rows in
' mReadedData, and createReadedDataSqlInsert builds one INSERT per row into mReadedDataSqlInsert
' at the same index. SaveDatabase needs a successful ReadTextData first, and runs the delete and
' the inserts in one transaction. Both operations report through Start, Progress, Error and
' Complate events, with Application.DoEvents after most raises.
Option Explicit On
Imports System.Text
Imports System.IO
Imports System.Globalization

Public Class C銀行マスタ取込
    '銀行マスタ取込クラス
    '
    '　取込のみをサポートするため、
    '　C06銀行基本コレクション、C06銀行基本クラス、C06銀行基本マネージャ　は使用しない

    '列挙体：処理する入力データの列位置
    Private Enum TextDataCol As Integer
        銀行コード = 0
        支店コード = 1
        カナ名称 = 2
        漢字名称 = 3
        種別 = 4
    End Enum
    ''' <summary>
    ''' Set in the constructor to the number of TextDataCol members (5); it sizes the per-line
    ''' column array and stops the parser after that many delimiters.
    ''' </summary>
    Private TEXT_DATA_COLCOUNT As Integer


    '列挙体：処理する出力テーブルの列位置とフィールド名
    Private Enum TableDataCol As Integer
        銀行コード = 0
        支店コード = 1
        銀行名カナ = 2
        支店名カナ = 3
        銀行名 = 4
        支店名 = 5
    End Enum
    ''' <summary>
    ''' Filled from Enum.GetNames, which orders names by value, so index N is the column name for
    ''' TableDataCol value N; INSERT column lists and row arrays rely on that match, so renaming or
    ''' reordering an enum member changes the SQL column names.
    ''' </summary>
    Private TABLE_DATA_FILDNAME() As String
    Private TABLE_DATA_COLCOUNT As Integer

    'イベント定義
    Public Class OperateErrorEvent
        Inherits EventArgs
        ''' <summary>
        ''' Delegates to the two-argument constructor with no exception, so errorException is
        ''' Nothing for validation errors and set only when a caught or database error is wrapped.
        ''' </summary>
        Sub New(ByRef strMessage As String)
            Me.New(strMessage, Nothing)
        End Sub
        Sub New(ByRef strMessage As String, ByVal ex As Exception)
            mMessage = strMessage
            mException = ex
        End Sub

        Private mMessage As String
        ReadOnly Property errorMessage() As String
            Get
                Return mMessage
            End Get
        End Property

        Private mException As Exception
        ReadOnly Property errorException() As Exception
            Get
                Return mException
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Carries a display message plus a current/max pair; ReadTextData uses 1/2 and 2/2, and
    ''' SaveDatabase uses 1/1 for single steps and the row index out of the row count for inserts.
    ''' </summary>
    Public Class OperateProgressEvent
        Inherits EventArgs
        Sub New(ByRef strMessage As String, ByVal intCurrent As Integer, ByVal intMax As Integer)
            mStateMessage = strMessage
            mStateCurrent = intCurrent
            mStateMax = intMax
        End Sub

        Private mStateMessage As String
        ReadOnly Property stateMessage() As String
            Get
                Return mStateMessage
            End Get
        End Property

        Private mStateCurrent As Integer
        ReadOnly Property stateCurrent() As Integer
            Get
                Return mStateCurrent
            End Get
        End Property

        Private mStateMax As Integer
        ReadOnly Property stateMax() As Integer
            Get
                Return mStateMax
            End Get
        End Property
    End Class

    '読込処理：イベント定義
    Public Event ReadTextDataStart(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ReadTextData raises Start only after its parameter checks pass; a run that passed them
    ''' always ends with exactly one of Complate or Error, while a failed check raises only Error.
    ''' </summary>
    Public Event ReadTextDataComplate(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ReadTextDataProgress(ByVal sender As Object, ByVal e As OperateProgressEvent)
    Public Event ReadTextDataError(ByVal sender As Object, ByVal e As OperateErrorEvent)

    '保存処理：イベント定義
    Public Event SaveDatabaseStart(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Same pattern for SaveDatabase: an argument or state error raises only SaveDatabaseError,
    ''' otherwise Start is followed by progress and then one Complate or Error.
    ''' </summary>
    Public Event SaveDatabaseComplate(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SaveDatabaseProgress(ByVal sender As Object, ByVal e As OperateProgressEvent)
    Public Event SaveDatabaseError(ByVal sender As Object, ByVal e As OperateErrorEvent)

    '読込処理　：進捗情報の表示文字列
    Private Const PROGRESS_READTEXTDATA_START_ANALYZE As String = "ファイルの読み込み中です"
    Private Const PROGRESS_READTEXTDATA_START_CONVERT As String = "読み込んだデータの確認中です"

    '保存処理　：進捗情報の表示文字列
    Private Const PROGRESS_SAVEDATABASE_DELETE As String = "初期化中です"
    Private Const PROGRESS_SAVEDATABASE_UPDATE_1 As String = "データの更新中です ("
    Private Const PROGRESS_SAVEDATABASE_UPDATE_2 As Char = "/"c
    Private Const PROGRESS_SAVEDATABASE_UPDATE_3 As String = " 完了)"
    Private Const PROGRESS_SAVEDATABASE_COMMIT As String = "処理を終了しています"
    ''' <summary>
    ''' Progress is raised when the row index is a multiple of this value, so for 100 rows at i = 0,
    ''' 7, 14, ... 98; no event reports the final 100/100.
    ''' </summary>
    Private Const STEP_PROGRESS_SAVEDATABASE_UPDATE As Integer = 7  'データ更新：進捗イベントの発生間隔

    Private Const TEXT_DATA_ENCODE As String = "Shift_JIS"
    ''' <summary>
    ''' Only the first character of the type column is compared to these, so "1" and "12" both count
    ''' as a bank row.
    ''' </summary>
    Private Const TEXT_DATA_種別_銀行名 As Char = "1"c
    Private Const TEXT_DATA_種別_支店名 As Char = "2"c
    Private Const TEXT_DATA_DELIMITER As Char = ","c            '区切文字
    Private Const TEXT_DATA_STRING_QUOTES As Char = """"c       '文字列を囲む引用符

    Private Const DIALOG_FILTER As String = _
        "テキストファイル (*.txt)|*.txt|" & _
        "CSVファイル (*.csv)|*.csv|" & _
        "全てのファイル (*.*)|*.*"
    Private Const DIALOG_FILTER_INDEX As Integer = 1

    ''' <summary>
    ''' Besides quoting SQL values, the parser drops any lone apostrophe from field text, so O'Neil
    ''' is read as ONeil.
    ''' </summary>
    Private Const SQL_STRING_CHAR As Char = "'"c                'SQL処理時の文字列を囲む引用符


    ''' <summary>
    ''' Written by ReadTextData (folder of the file read) and by the dialog; used as the second
    ''' fallback for the dialog's starting folder.
    ''' </summary>
    Private mLastInitialDirectory As String         '前回参照したフォルダ
    Private mLastReadFilePath As String             '前回読み込んだファイル
    Private mTargetTableName As String              '処理対象のテーブル名
    Private mReadedData As ArrayList                'データ読込後の内容
    ''' <summary>
    ''' Built right after mReadedData and indexed in parallel with it; SaveDatabase executes element
    ''' i for row i, so the two must always be rebuilt together.
    ''' </summary>
    Private mReadedDataSqlInsert() As String        '後の内容を追加するSQL文字列内容(パフォーマンス優先)
    '   要素           ：行
    '   要素内の添え字 ：列



    Sub New(ByRef strTargetTableName As String)


        ' Kept as given and concatenated unquoted into DELETE and INSERT statements.
        mTargetTableName = strTargetTableName

        ' Column counts are derived from the enums rather than hard-coded, so adding an enum
        ' member changes parsing width and SQL columns automatically.
        TEXT_DATA_COLCOUNT = System.Enum.GetValues(GetType(TextDataCol)).Length
        TABLE_DATA_FILDNAME = System.Enum.GetNames(GetType(TableDataCol))
        TABLE_DATA_COLCOUNT = TABLE_DATA_FILDNAME.Length

        mLastInitialDirectory = Nothing
        mLastReadFilePath = String.Empty
        mReadedData = Nothing
        mReadedDataSqlInsert = Nothing

    End Sub


    ''' <summary>
    ''' Empty string until a ReadTextData call passes its parameter checks; the parameterless dialog
    ''' overload uses it as its default path.
    ''' </summary>
    ReadOnly Property LastReadFilePath() As String
        Get
            Return mLastReadFilePath
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored list itself: each element is a String() of TABLE_DATA_COLCOUNT values
    ''' indexed by TableDataCol, one per accepted branch row; Nothing before a successful read or
    ''' after a failed one.
    ''' </summary>
    ReadOnly Property ReadedData() As ArrayList
        Get
            Return mReadedData
        End Get
    End Property

    ''' <summary>
    ''' Returns the internal name array, whose index order matches the value order in each
    ''' ReadedData row.
    ''' </summary>
    ReadOnly Property ReadedDataFildsName() As String()
        Get
            Return TABLE_DATA_FILDNAME
        End Get
    End Property

    ''' <summary>
    ''' Also run at the start of every ReadTextData, so a read that fails leaves mReadedData as
    ''' Nothing and SaveDatabase then refuses to run.
    ''' </summary>
    Sub ClearReadedData()
        '読み込んだデータのクリア

        If Not (mReadedData Is Nothing) Then
            mReadedData.Clear()
            mReadedData = Nothing
        End If

        mReadedDataSqlInsert = Nothing
    End Sub

    ''' <summary>
    ''' The previous data is cleared before the file checks, so even a call with an empty or missing
    ''' path discards earlier results.
    ''' </summary>
    Sub ReadTextData(ByRef strFilePath As String)
        'テキストデータを読み込む

        ClearReadedData()

        Dim objOperateError As OperateErrorEvent

        Dim objDataStream As FileStream
        Dim objDataReader As System.IO.StreamReader

        Dim strTxtDataLine As String

        Dim lstTempListBank As ArrayList    'テキストデータをデータベースの取込に使用しない状態で一時的に格納する
        Dim lstTempListBranch As ArrayList  'Object型の各要素は行単位であり、その中にTextDataColの要素数分のString配列を格納する

        Dim strErrorMessage As String

        'A.前準備
        '--------------------------------------------------------
        '１．パラメータのチェック
        '２．前回読込ファイルの設定
        '３．操作の実施フラグのリセットおよび再取得
        '--------------------------------------------------------
        '１．パラメータのチェック
        If String.IsNullOrEmpty(strFilePath) Then
            strErrorMessage = "ファイルが指定されていません。"
            RaiseEvent ReadTextDataError(Me, New OperateErrorEvent(strErrorMessage))
            Exit Sub
        End If
        ' Both checks exit before the last-path fields change, so a bad path leaves the dialog
        ' defaults as they were.
        If (Not File.Exists(strFilePath)) Then
            strErrorMessage = "ファイル """ & strFilePath & """ が存在しません。"
            RaiseEvent ReadTextDataError(Me, New OperateErrorEvent(strErrorMessage))
            Exit Sub
        End If

        '２．前回読込ファイルの設定
        mLastInitialDirectory = Path.GetDirectoryName(strFilePath)
        mLastReadFilePath = strFilePath

        '３．操作の実施フラグのリセット
        objOperateError = Nothing


        'B.データの分析
        '--------------------------------------------------------
        'データファイルからデジタルテキストとしてデータを抽出し、「構文」にて想定される項目毎に分割する。
        'この時点では「構文」への対応のみ行い、データの正当性は問わない。
        '--------------------------------------------------------

        '１．操作の開始を通知
        RaiseEvent ReadTextDataStart(Me, New EventArgs)
        Application.DoEvents()

        '２．操作の実施
        lstTempListBank = New ArrayList
        lstTempListBranch = New ArrayList
        objDataStream = Nothing
        objDataReader = Nothing

        Try
            ' FileShare.Read lets other processes read the file but not write it while it is open
            ' here.
            objDataStream = New FileStream(mLastReadFilePath, FileMode.Open, FileAccess.Read, FileShare.Read, 134217728)
            '                      ↑ファイルサイズ(128MB)以上のサイズを指定しておくとファイル全たいをメモリ上に読み込んで処理される

            RaiseEvent ReadTextDataProgress(Me, New OperateProgressEvent(PROGRESS_READTEXTDATA_START_ANALYZE, 1, 2))
            Application.DoEvents()

            ' The encoding is looked up by name; every line is decoded as Shift_JIS regardless of
            ' any byte-order mark or other encoding.
            objDataReader = New StreamReader(objDataStream, Text.Encoding.GetEncoding(TEXT_DATA_ENCODE))

            strTxtDataLine = objDataReader.ReadLine()
            ' ReadLine returns Nothing only at end of file; empty lines come back as empty strings
            ' and analyzeTextDataLine ignores them.
            Do While (strTxtDataLine IsNot Nothing)
                analyzeTextDataLine(strTxtDataLine, lstTempListBank, lstTempListBranch)
                strTxtDataLine = objDataReader.ReadLine()
            Loop

        Catch ex As Exception
            ' The exception is stored instead of raised, so the Finally block still closes the
            ' reader and stream and the method still reaches its final Error event.
            strErrorMessage = ex.Message
            objOperateError = New OperateErrorEvent(strErrorMessage, ex)

        Finally
            If (objDataReader IsNot Nothing) Then
                objDataReader.Close()
                objDataReader.Dispose()
                objDataReader = Nothing
            End If
            If (objDataStream IsNot Nothing) Then
                objDataStream.Close()
                objDataStream.Dispose()
                objDataStream = Nothing
            End If
        End Try


        'C.データの変換
        '--------------------------------------------------------
        '分割出来た項目情報をデータベースのフィールドに合わせて変換する
        '--------------------------------------------------------

        '１．操作の途中経過を通知
        RaiseEvent ReadTextDataProgress(Me, New OperateProgressEvent(PROGRESS_READTEXTDATA_START_CONVERT, 2, 2))
        Application.DoEvents()

        '２．操作の実施
        If (objOperateError Is Nothing) Then
            ' Runs only when reading succeeded; partially parsed lists from a failed read are
            ' discarded without producing data.
            mReadedData = convertTextDataIntoTable(lstTempListBank, lstTempListBranch)
            ' Must follow the assignment above because it reads mReadedData to size and fill the
            ' INSERT array.
            createReadedDataSqlInsert()
        End If

        '３．終了処理
        If Not (lstTempListBank Is Nothing) Then
            lstTempListBank.Clear()
            lstTempListBank = Nothing
        End If
        If Not (lstTempListBranch Is Nothing) Then
            lstTempListBranch.Clear()
            lstTempListBranch = Nothing
        End If


        'D.後処理
        If (objOperateError IsNot Nothing) Then
            '異常終了
            RaiseEvent ReadTextDataError(Me, objOperateError)
        Else
            '正常終了
            RaiseEvent ReadTextDataComplate(Me, New EventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Each stage below runs only while blnResult is still True, so the first failure skips the
    ''' remaining stages and falls through to the rollback.
    ''' </summary>
    Sub SaveDatabase(ByRef objDatabase As CDB)
        'データベースへの保存
        Dim objOperateError As OperateErrorEvent

        Dim blnResult As Boolean
        Dim intCount As Integer
        Dim strProgressMsg As StringBuilder

        Dim strErrorMessage As String


        '１．パラメータのチェック
        If (objDatabase Is Nothing) Then
            strErrorMessage = "データベース操作クラスが指定されていません。"
            RaiseEvent SaveDatabaseError(Me, New OperateErrorEvent(strErrorMessage))
            Exit Sub

        ElseIf (String.IsNullOrEmpty(mTargetTableName)) Then
            strErrorMessage = "処理対象のテーブル名が指定されていません。"
            RaiseEvent SaveDatabaseError(Me, New OperateErrorEvent(strErrorMessage))
            Exit Sub

        ElseIf (mReadedData Is Nothing) Then
            strErrorMessage = "対象のデータが取得されていません。"
            RaiseEvent SaveDatabaseError(Me, New OperateErrorEvent(strErrorMessage))
            Exit Sub

        End If


        '２．操作の実施フラグのリセット
        objOperateError = Nothing


        '３．操作を開始する
        '--------------------------------------------------------
        ' 操作の開始を通知
        ' データベースのトランザクションを開始する
        '--------------------------------------------------------

        '３－１．操作の開始を通知
        RaiseEvent SaveDatabaseStart(Me, New EventArgs)
        Application.DoEvents()

        '３－２．データベースのトランザクションを開始する
        blnResult = objDatabase.DbBeginTrans()
        If Not (blnResult) Then
            strErrorMessage = "更新準備中にエラーが発生しました。"
            objOperateError = New OperateErrorEvent(strErrorMessage, New Exception(gobjDB.エラー内容))
        End If


        '-----------------------------------------------------
        'データベースの更新 (初期化)
        '-----------------------------------------------------
        If (blnResult) Then
            RaiseEvent SaveDatabaseProgress(Me, New OperateProgressEvent(PROGRESS_SAVEDATABASE_DELETE, 1, 1))
            Application.DoEvents()

            ' Removes every existing row, so saving replaces the table content rather than merging
            ' with it.
            blnResult = objDatabase.DbExecute("DELETE FROM " & mTargetTableName & ";", 60)
            If Not (blnResult) Then
                strErrorMessage = "更新処理中にエラーが発生しました。"
                objOperateError = New OperateErrorEvent(strErrorMessage, New Exception(gobjDB.エラー内容))
            End If
        End If


        '-----------------------------------------------------
        'データベースの更新 (データを追加)
        '-----------------------------------------------------
        If (blnResult) Then
            intCount = mReadedData.Count
            ' Example with 15 rows: messages read "データの更新中です (0/15 完了)", then 7/15 and 14/15, each
            ' raised before that row is inserted.
            For i As Integer = 0 To intCount - 1
                '進捗情報を発行
                If (i Mod STEP_PROGRESS_SAVEDATABASE_UPDATE = 0) Then
                    strProgressMsg = New StringBuilder(PROGRESS_SAVEDATABASE_UPDATE_1, 50)
                    strProgressMsg.Append(i)
                    strProgressMsg.Append(PROGRESS_SAVEDATABASE_UPDATE_2)
                    strProgressMsg.Append(intCount)
                    strProgressMsg.Append(PROGRESS_SAVEDATABASE_UPDATE_3)

                    RaiseEvent SaveDatabaseProgress(Me, New OperateProgressEvent(strProgressMsg.ToString, i, intCount))
                    Application.DoEvents()
                End If

                'データベースを更新
                blnResult = objDatabase.DbExecute(mReadedDataSqlInsert(i), 60)
                If Not (blnResult) Then
                    strErrorMessage = "更新処理中にエラーが発生しました。"
                    objOperateError = New OperateErrorEvent(strErrorMessage, New Exception(gobjDB.エラー内容))
                    ' Leaves blnResult False, so the commit block is skipped and the rollback
                    ' below runs.
                    Exit For
                End If
            Next
        End If


        '-----------------------------------------------------
        'コミット
        '-----------------------------------------------------
        If (blnResult) Then
            '進捗情報を発行
            RaiseEvent SaveDatabaseProgress(Me, New OperateProgressEvent(PROGRESS_SAVEDATABASE_COMMIT, 1, 1))
            Application.DoEvents()

            blnResult = objDatabase.DbCommitTrans()
            If Not (blnResult) Then
                strErrorMessage = "更新準備中にエラーが発生しました。"
                objOperateError = New OperateErrorEvent(strErrorMessage, New Exception(gobjDB.エラー内容))
            End If
        End If

        '-----------------------------------------------------
        'ロールバック
        '-----------------------------------------------------
        If Not (blnResult) Then
            ' Runs after any failed stage, including a failed begin, a failed delete, a failed
            ' insert or a failed commit.
            objDatabase.DbRollbackTrans()
        End If


        '４．後処理
        If (objOperateError IsNot Nothing) Then
            '異常終了
            RaiseEvent SaveDatabaseError(Me, objOperateError)
        Else
            '正常終了
            RaiseEvent SaveDatabaseComplate(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Passes the last read file so the dialog opens in that file's folder when it still exists.
    ''' </summary>
    Function ShowSelectTextDataDialog() As String
        'テキストデータの指定を受け付ける
        Return ShowSelectTextDataDialog(LastReadFilePath)
    End Function

    ''' <summary>
    ''' The starting folder is the first existing one in this order: the default file's folder,
    ''' mLastInitialDirectory, a Downloads folder beside My Documents, the Desktop, then My
    ''' Documents; if none exists, the dialog picks its own.
    ''' </summary>
    Function ShowSelectTextDataDialog(ByRef strDefaultFilePath As String) As String
        'テキストデータの指定を受け付ける

        Dim initialDir As String = Nothing

        If Not String.IsNullOrEmpty(strDefaultFilePath) Then
            initialDir = Path.GetDirectoryName(strDefaultFilePath)
            If (Not Directory.Exists(initialDir)) Then
                initialDir = Nothing
            End If
        End If

        If (initialDir Is Nothing) AndAlso (Not String.IsNullOrEmpty(mLastInitialDirectory)) Then
            If (Directory.Exists(mLastInitialDirectory)) Then
                initialDir = mLastInitialDirectory

            End If
        End If

        If (initialDir Is Nothing) Then
            Dim strSpecialFolder_MyDocuments As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            Dim blnDummy As Boolean = Directory.Exists(strSpecialFolder_MyDocuments)
            If (blnDummy) Then
                Dim strPath As String = Path.Combine(Path.GetDirectoryName(strSpecialFolder_MyDocuments), "Downloads")
                If (Directory.Exists(strPath)) Then
                    initialDir = strPath
                End If
            End If
            If (initialDir Is Nothing) Then
                Dim strSpecialFolder_Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                If (Directory.Exists(strSpecialFolder_Desktop)) Then
                    initialDir = strSpecialFolder_Desktop
                End If
            End If
            If (initialDir Is Nothing) Then
                If (blnDummy) Then
                    initialDir = strSpecialFolder_MyDocuments
                End If
            End If


        End If

        'ダイアログを設定しダイアログを表示
        Dim objDialog As New System.Windows.Forms.OpenFileDialog
        Dim blnResult As Boolean

        If Not (initialDir Is Nothing) Then
            objDialog.InitialDirectory = initialDir
        End If
        objDialog.Filter = DIALOG_FILTER
        objDialog.FilterIndex = DIALOG_FILTER_INDEX
        ' Restores the process current directory after the dialog closes, so browsing does not
        ' change relative path resolution elsewhere.
        objDialog.RestoreDirectory = True

        blnResult = (objDialog.ShowDialog = DialogResult.OK)


        'ダイアログの設定を保存
        mLastInitialDirectory = objDialog.InitialDirectory


        ' Cancel returns an empty string, which ReadTextData rejects with its no-file error.
        If (blnResult = True) Then
            'ダイアログの操作が完了
            ShowSelectTextDataDialog = objDialog.FileName
        Else
            'ダイアログの操作がキャンセル
            ShowSelectTextDataDialog = String.Empty
        End If

        objDialog.Dispose()
        objDialog = Nothing

    End Function

    ''' <summary>
    ''' Walks the line by text elements, so a surrogate pair or a base character with combining
    ''' marks arrives as one element of length greater than one and is always stored as data.
    ''' Leading quotes and spaces in a field are dropped; inner ones are held in objStr and written
    ''' only when more data follows, so trailing ones are dropped too. Example: "0001", "ABC" gives
    ''' 0001 and ABC. Quotes do not group text: a comma inside quotes still starts a new field.
    ''' </summary>
    Private Sub analyzeTextDataLine(ByRef strLine As String, ByRef strListBank As ArrayList, ByRef strListBranch As ArrayList)
        '文字列(1行分)をテキストデータの列単位に置き換えられるかチェックする
        '(置き換え不可 = データとして扱ってはいけない位置)
        '
        '　テキストデータのキー(区切り文字)により列毎に結合し、テキストデータを
        '　テキストデータの列単位である文字列配列に格納する。

        Dim objParser As TextElementEnumerator
        Dim objMoveNext As Boolean
        Dim objStr As StringBuilder
        Dim objStrValues() As Text.StringBuilder
        Dim strTargetStr As String
        Dim intCount As Integer
        Dim intStrLen As Integer
        Dim chrTarget As Char


        ' An empty line produces no row at all, not a row of empty columns.
        If String.IsNullOrEmpty(strLine) Then Exit Sub
        objParser = StringInfo.GetTextElementEnumerator(strLine)

        '戻り値配列を初期化
        ReDim objStrValues(TEXT_DATA_COLCOUNT - 1)
        For intCount = 0 To TEXT_DATA_COLCOUNT - 1
            objStrValues(intCount) = New StringBuilder(30)
        Next

        'パーサーを使用して文字列を分割
        objMoveNext = True
        intCount = 0
        objStr = New StringBuilder(30)

        Do
            objMoveNext = objParser.MoveNext
            If objMoveNext Then
                strTargetStr = CStr(objParser.Current)      'テキストエレメント１つを取得
                intStrLen = strTargetStr.Length
                ' Chars(0) is valid because every text element returned holds at least one
                ' character.
                chrTarget = strTargetStr.Chars(0)

                ' The delimiter discards any pending quotes or spaces, which is what removes
                ' trailing ones from the field just ended.
                If (intStrLen = 1) AndAlso (chrTarget = TEXT_DATA_DELIMITER) Then
                    '分割文字なら文字列構築用領域をクリアし　格納する列を右へ一つすらす
                    If (objStr.Length > 0) Then objStr.Remove(0, objStr.Length)
                    intCount += 1

                ElseIf (intStrLen = 1) AndAlso (chrTarget = TEXT_DATA_STRING_QUOTES) Then
                    '文字列クォートなら有効な先頭文字の一つであれば文字列構築用領域に格納する
                    If (objStrValues(intCount).Length > 0) Then objStr.Append(chrTarget)

                ElseIf (intStrLen = 1) AndAlso Char.IsWhiteSpace(chrTarget) Then
                    'スペースなら有効な先頭文字の一つであれば文字列構築用領域に格納する
                    If (objStrValues(intCount).Length > 0) Then objStr.Append(chrTarget)

                Else
                    '有効なデータならば格納する
                    If (objStr.Length > 0) Then
                        objStrValues(intCount).Append(objStr)
                        objStr.Remove(0, objStr.Length)
                    End If
                    ' A single apostrophe still flushes the pending buffer above but is itself
                    ' never stored; a longer element that begins with one is stored.
                    If (intStrLen > 1) OrElse (chrTarget <> SQL_STRING_CHAR) Then
                        objStrValues(intCount).Append(strTargetStr)

                    End If

                End If
            End If
        Loop While (objMoveNext And intCount < TEXT_DATA_COLCOUNT)


        '一時記憶領域に保存
        saveTempTextDataLine(objStrValues, strListBank, strListBranch)

        '後処理
        objParser = Nothing
        objStrValues = Nothing
    End Sub

    ''' <summary>
    ''' Emits one row per branch entry only; bank entries supply names and never become rows
    ''' themselves. Each branch does a linear scan of the bank list, so cost grows with branches
    ''' times banks.
    ''' </summary>
    Private Function convertTextDataIntoTable(ByRef strListBank As ArrayList, ByRef strListBranch As ArrayList) As ArrayList
        'テキストデータの構成になっている内容を出力する

        Dim i As Integer
        Dim strTransfar() As String
        Dim strStringValues() As Text.StringBuilder
        Dim strBankValues() As Text.StringBuilder

        convertTextDataIntoTable = New ArrayList(strListBranch.Count)

        For i = 0 To (strListBranch.Count - 1)
            ReDim strTransfar(TABLE_DATA_COLCOUNT - 1)

            ' Elements are the StringBuilder arrays stored by saveTempTextDataLine, already
            ' checked to hold all five columns.
            strStringValues = CType(strListBranch.Item(i), Text.StringBuilder())

            '銀行コード
            strTransfar(TableDataCol.銀行コード) = strStringValues(TextDataCol.銀行コード).ToString()

            '支店コード
            strTransfar(TableDataCol.支店コード) = strStringValues(TextDataCol.支店コード).ToString()

            '支店名カナ
            strTransfar(TableDataCol.支店名カナ) = strStringValues(TextDataCol.カナ名称).ToString()

            '支店名
            strTransfar(TableDataCol.支店名) = strStringValues(TextDataCol.漢字名称).ToString()


            '同一項目を関連付
            strTransfar(TableDataCol.銀行名カナ) = Nothing
            strTransfar(TableDataCol.銀行名) = Nothing

            ' Bank codes must match exactly, character by character; with duplicate bank codes the
            ' first in file order wins.
            For j As Integer = 0 To strListBank.Count - 1
                strBankValues = CType(strListBank.Item(j), Text.StringBuilder())
                If equalsStringValue(strBankValues(TextDataCol.銀行コード), strStringValues(TextDataCol.銀行コード)) Then
                    strTransfar(TableDataCol.銀行名カナ) = strBankValues(TextDataCol.カナ名称).ToString()
                    strTransfar(TableDataCol.銀行名) = strBankValues(TextDataCol.漢字名称).ToString()
                    Exit For

                End If
            Next

            ' A branch whose bank code has no bank entry gets empty bank names, which keeps every
            ' value non-null for the Replace in createReadedDataSqlInsert.
            If (strTransfar(TableDataCol.銀行名カナ) Is Nothing) Then
                strTransfar(TableDataCol.銀行名カナ) = String.Empty
            End If
            If (strTransfar(TableDataCol.銀行名) Is Nothing) Then
                strTransfar(TableDataCol.銀行名) = String.Empty
            End If


            '型変換されたデータを記録
            convertTextDataIntoTable.Add(strTransfar)
        Next
    End Function

    ''' <summary>
    ''' Example for table T: INSERT INTO T
    ''' ([銀行コード],[支店コード],[銀行名カナ],[支店名カナ],[銀行名],[支店名])VALUES('0001','002','...','...','...','...');
    ''' every value is quoted as text with any apostrophe doubled.
    ''' </summary>
    Private Sub createReadedDataSqlInsert()
        '読込データをInsert文に変換する

        Dim strBase As String
        Dim strTarget As Text.StringBuilder
        Dim strValues() As String
        Dim row As Integer
        Dim col As Integer

        strBase = "INSERT INTO " & mTargetTableName & " ("
        For col = 0 To TABLE_DATA_FILDNAME.Length - 1
            If (col > 0) Then strBase &= ","
            strBase &= "[" & TABLE_DATA_FILDNAME(col) & "]"
        Next
        strBase &= ")VALUES("

        ' With zero rows this creates an empty array, so SaveDatabase's insert loop simply does
        ' not run.
        ReDim mReadedDataSqlInsert(mReadedData.Count - 1)

        For row = 0 To mReadedData.Count - 1
            strValues = CType(mReadedData.Item(row), String())

            strTarget = New StringBuilder(strBase)
            For col = 0 To TABLE_DATA_FILDNAME.Length - 1
                If (col > 0) Then strTarget.Append(",")
                strTarget.Append(SQL_STRING_CHAR)
                strTarget.Append(Replace(strValues(col), SQL_STRING_CHAR, SQL_STRING_CHAR & SQL_STRING_CHAR))
                strTarget.Append(SQL_STRING_CHAR)
            Next
            strTarget.Append(")")
            strTarget.Append(";")

            mReadedDataSqlInsert(row) = strTarget.ToString()
        Next
    End Sub

    ''' <summary>
    ''' Compares lengths first and then each Char by code, so the result is case-sensitive and
    ''' ignores culture, and needs no ToString call.
    ''' </summary>
    Private Function equalsStringValue(ByRef strTarget1 As StringBuilder, ByRef strTarget2 As StringBuilder) As Boolean
        'StringBuilderの内容を比較する

        Dim i As Integer

        If (strTarget1.Length <> strTarget2.Length) Then
            Return False
        Else
            For i = 0 To strTarget1.Length - 1
                If (strTarget1.Chars(i) <> strTarget2.Chars(i)) Then
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' Routes a parsed line to the bank or branch list by its type column; lines with an empty or
    ''' unknown type, or missing the required codes, are dropped without an error event. Names may
    ''' be empty.
    ''' </summary>
    Private Sub saveTempTextDataLine(ByRef strValues() As StringBuilder, ByRef strListBank As ArrayList, ByRef strListBranch As ArrayList)
        '一時記憶領域に保存

        If (strValues Is Nothing) Then Exit Sub
        If (strValues.Length < TEXT_DATA_COLCOUNT) Then Exit Sub

        If (strValues(TextDataCol.種別).Length < 1) Then Exit Sub
        ' Only the first character is tested, so a type field such as "2A" is accepted as a
        ' branch.
        Select Case strValues(TextDataCol.種別).Chars(0)
            Case TEXT_DATA_種別_銀行名
                If (strValues(TextDataCol.銀行コード).Length < 1) Then Exit Sub
                strListBank.Add(strValues)

            Case TEXT_DATA_種別_支店名
                ' A branch needs both codes; rows lacking either could neither be joined to a bank
                ' nor identified.
                If (strValues(TextDataCol.銀行コード).Length < 1) Then Exit Sub
                If (strValues(TextDataCol.支店コード).Length < 1) Then Exit Sub
                strListBranch.Add(strValues)

        End Select

    End Sub
End Class
