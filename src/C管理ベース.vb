' Base for data-access classes: every query, command and transaction call is forwarded to a CDB
' object. On failure, the CDB's error text is copied into mstrエラー内容, which エラー内容 exposes, and the
' method returns False. By default the object is the shared gobjDB; ChangeDB swaps in a new CDB
' for another database on the same server, and Open and Close act on whichever object is current.
' The Sql helpers turn raw strings into SQL literals for callers that build statements by
' concatenation.
Imports ADODB

Public Class C管理ベース
    Protected mstrエラー内容 As String

    Protected mobjRecordSet As Recordset = Nothing
    Protected mObjDB As CDB

    Public Sub New()
        ' Instances share the global connection object, so connection and transaction state on
        ' gobjDB is common to every class built this way.
        mObjDB = gobjDB
    End Sub

    Protected Sub ChangeDB(ByVal target As String)
        ' Only the database name comes from target; server and credentials are copied from
        ' gobjIni情報, and gobjDB itself is left unchanged.
        mObjDB = New CDB
        mObjDB.ConServer = gobjIni情報.DB_Server
        mObjDB.ConDatabase = target
        mObjDB.ConUserID = gobjIni情報.DB_User
        mObjDB.ConPassword = gobjIni情報.DB_Password
    End Sub

    Protected Sub Open()
        mObjDB.OpenDataBase()
    End Sub

    Protected Sub Close()
        mObjDB.CloseDataBase()
    End Sub

    ''' <summary>
    ''' エラー内容
    ''' </summary>
    Public ReadOnly Property エラー内容() As String
        Get
            エラー内容 = mstrエラー内容
        End Get
    End Property

    ''' <summary>
    ''' データ抽出
    ''' </summary>
    ''' <param name="strSql">ＳＱＬ文</param>
    ''' <param name="objRecordSet">抽出レコードセット用</param>
    Friend Function データ抽出(ByVal strSql As String, ByRef objRecordSet As Recordset,
                               Optional ByVal intCommandTimeout As Integer = 30) As Boolean

        データ抽出 = False

        With mObjDB
            ' mstrエラー内容 is written only on failure, so after a success it still holds any earlier
            ' error text.
            If .RsSelect(strSql, objRecordSet, intCommandTimeout) = False Then
                mstrエラー内容 = .エラー内容
            Else
                データ抽出 = True
            End If
        End With

    End Function

    ''' <summary>
    ''' ＳＱＬ実行
    ''' </summary>
    ''' <param name="strSql">ＳＱＬ文</param>
    Friend Function SQL実行(ByVal strSql As String, Optional ByVal intCommandTimeout As Integer = 30) As Boolean

        SQL実行 = False

        With mObjDB
            If .DbExecute(strSql, intCommandTimeout) = False Then
                mstrエラー内容 = .エラー内容
            Else
                SQL実行 = True
            End If
        End With

    End Function

    Friend Function BeginTrans() As Boolean

        BeginTrans = False

        With mObjDB
            If .DbBeginTrans() = False Then
                mstrエラー内容 = .エラー内容
            Else
                BeginTrans = True
            End If
        End With

    End Function

    Friend Function CommitTrans() As Boolean

        CommitTrans = False

        With mObjDB
            If .DbCommitTrans() = False Then
                mstrエラー内容 = .エラー内容
            Else
                CommitTrans = True
            End If
        End With

    End Function

    Friend Function RollbackTrans() As Boolean

        RollbackTrans = False

        With mObjDB
            If .DbRollbackTrans() = False Then
                mstrエラー内容 = .エラー内容
            Else
                RollbackTrans = True
            End If
        End With

    End Function

    Friend Function SqlNumeric(ByVal strValue As String) As String

        Dim dblValue As Double

        If strValue = "" Then
            SqlNumeric = "NULL"
        ElseIf Double.TryParse(strValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, dblValue) Then
            SqlNumeric = strValue
        Else
            '数値以外はそのままSQLに埋め込まず文字列として扱う
            SqlNumeric = SqlString(strValue)
        End If

    End Function

    Friend Function SqlString(ByVal strValue As String) As String

        '文字列中のシングルクォーテーションをSQLに設定できない為、
        '２つ重ねるように変換
        strValue = Replace(strValue, "'", "''")

        ' Example: a'b becomes 'a''b'.
        SqlString = "'" & strValue & "'"

    End Function

    Friend Function SqlSpaceToNULL(ByVal strValue As String, Optional ByVal blnユニコード対応 As Boolean = False) As String

        ' An empty string gives NULL without quotes; otherwise the value is quoted, and the N
        ' prefix marks a Unicode literal, e.g. abc gives N'abc'.
        SqlSpaceToNULL = "NULL"
        If strValue <> "" Then
            SqlSpaceToNULL = SqlString(strValue)
            If blnユニコード対応 Then SqlSpaceToNULL = "N" & SqlSpaceToNULL
        End If

    End Function

    ''' <summary>
    ''' Stored dates are eight-digit yyyyMMdd text; NULL, or a value not matching that pattern,
    ''' comes back as an empty string.
    ''' </summary>
    Friend Function 抽出日付西暦変換(ByVal obj日付 As Object) As String
        'ＤＢ登録される日付をクライアントシステムで扱う形に変換
        Return C日付.日付変換(CDB.NullToSpace(obj日付).ToString, C日付.書式_西暦区切りなし, C日付.書式_西暦スラッシュ)
    End Function

    ''' <summary>
    ''' Example: a stored 0930 becomes 09:30, and non-matching values become an empty string.
    ''' </summary>
    Friend Function 抽出時刻変換(ByVal obj時刻 As Object) As String
        'ＤＢ登録される時刻(時分)をクライアントシステムで扱う形に変換
        Return C日付.日付変換(CDB.NullToSpace(obj時刻).ToString, C日付.書式_時分区切りなし, C日付.書式_時分コロン)
    End Function

End Class
