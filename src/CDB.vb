''' <summary>
''' Wraps one ADODB connection to SQL Server through the SQLOLEDB provider, built from the four Con
''' fields. Callers set those fields, call OpenDataBase, then run queries, statements and
''' transactions on the shared mConnection, and finish with CloseDataBase. Every query and
''' transaction method catches its exceptions, returns False and leaves the message in エラー内容; this
''' includes calls made while mConnection is Nothing. The overloads taking a ParamArray bind their
''' values to ? markers through NewCommand, while the others send the SQL text as given. The shared
''' helpers turn DBNull into "" or 0 and build a datetime CAST literal.
''' </summary>
Public Class CDB

    '変数の定義
    '============================================================================
    Private  mConnection As ADODB.Connection              'コネクション
    ''' <summary>
    ''' Written only on failure and never cleared, so after a later success it still holds the
    ''' previous message.
    ''' </summary>
    Protected mstrエラー内容 As String

    Friend ConServer As String         'サーバー
    Friend ConDatabase As String       'データベース
    Friend ConUserID As String         'ログインID
    Friend ConPassword As String       'パスワード

    '============================================================================
    '機能　：　エラー内容のプロパテイ
    '引数　：　なし
    '戻り値：　エラー内容
    '============================================================================
    Friend ReadOnly Property エラー内容() As String
        Get
            エラー内容 = mstrエラー内容
        End Get
    End Property

    '============================================================================
    '機能：データベースのオープン
    '引数：なし
    '戻値：エラーの時 False
    '============================================================================
    Friend Function OpenDataBase() As Boolean

        Dim strConnection As String
        ' Stays True unless the Catch below returns False.
        OpenDataBase = True

        strConnection = ""
        ' Example: with ConServer "srv" and ConDatabase "db", the string starts
        ' "Provider=SQLOLEDB;Server=srv;Database=db;" and then adds the user and password pairs.
        strConnection = strConnection & "Provider=SQLOLEDB;"
        strConnection = strConnection & "Server=" & ConServer & ";"
        strConnection = strConnection & "Database=" & ConDatabase & ";"
        strConnection = strConnection & "User ID=" & ConUserID & ";"
        strConnection = strConnection & "Password=" & ConPassword & ";"

        Try
            mConnection = New ADODB.Connection

            mConnection.ConnectionString = strConnection
            mConnection.Open()

        Catch ex As Exception
            mstrエラー内容 = "データベース接続エラー(" & ex.Message & ")"
            ' Reset to Nothing so CloseDataBase skips a connection that never opened.
            mConnection = Nothing
            Return False

        End Try


    End Function

    '============================================================================
    '機能：データベースのクローズ
    '引数：なし
    '戻値：なし
    '============================================================================
    Friend Sub CloseDataBase()

        ' Calling this again, or after a failed open, does nothing because the field is already
        ' Nothing.
        If mConnection Is Nothing = False Then
            mConnection.Close()
            mConnection = Nothing
        End If

    End Sub

    '============================================================================
    '機能：レコードセットの取得
    '引数：SQL文
    '　　：レコードセット(ByRef)
    '戻値：True - 成功、False - 失敗
    '============================================================================
    Public Function RsSelect(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional ByVal intCommandTimeout As Integer = 60) As Boolean

        RsSelect = True
        Try
            ' The timeout is set on the shared connection and stays there until another call
            ' changes it.
            mConnection.CommandTimeout = intCommandTimeout
            objRecordSet = New ADODB.Recordset
            With objRecordSet
                ' Forward-only cursor with adAsyncFetch, so the recordset can be read in one
                ' direction only and ADO may still be fetching later rows after this returns.
                .Open(strSql, mConnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockUnspecified, ADODB.ExecuteOptionEnum.adAsyncFetch)
            End With


        Catch ex As Exception
            mstrエラー内容 = ex.Message
            ' The failing SQL is appended on a new line, so the message shows both the cause and
            ' the statement.
            mstrエラー内容 = mstrエラー内容 & vbCrLf & strSql
            objRecordSet = Nothing
            RsSelect = False

        End Try

        Return RsSelect

    End Function

    '============================================================================
    '機能：レコードセットの取得（値はパラメータで渡す）
    '引数：SQL文（値の位置は ?）
    '　　：レコードセット(ByRef)
    '　　：タイムアウト
    '　　：? の順の値
    '戻値：True - 成功、False - 失敗
    '============================================================================
    Public Function RsSelect(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, ByVal intCommandTimeout As Integer, ByVal ParamArray values() As Object) As Boolean

        RsSelect = True
        Try
            ' Here the timeout goes on the command, so the connection's CommandTimeout is left as
            ' it was.
            objRecordSet = NewCommand(strSql, intCommandTimeout, values).Execute()

        Catch ex As Exception
            mstrエラー内容 = ex.Message
            mstrエラー内容 = mstrエラー内容 & vbCrLf & strSql
            objRecordSet = Nothing
            RsSelect = False

        End Try

    End Function

    Public Function DbBeginTrans() As Boolean
        DbBeginTrans = True
        Dim BeginTrans As Long
        Try
            With mConnection
                BeginTrans = .BeginTrans()
            End With
        Catch ex As Exception
            mstrエラー内容 = ex.Message
            DbBeginTrans = False
        End Try

    End Function

    ''' <summary>
    ''' Commit and rollback need a transaction begun by DbBeginTrans on this connection; without one
    ''' ADO raises an error, which becomes False.
    ''' </summary>
    Public Function DbCommitTrans() As Boolean
        DbCommitTrans = True

        Try
            With mConnection
                .CommitTrans()
            End With
        Catch ex As Exception
            mstrエラー内容 = ex.Message
            DbCommitTrans = False
        End Try

    End Function

    Public Function DbRollbackTrans() As Boolean
        DbRollbackTrans = True

        Try
            With mConnection
                .RollbackTrans()
            End With
        Catch ex As Exception
            mstrエラー内容 = ex.Message
            DbRollbackTrans = False
        End Try
    End Function

    Public Function DbExecute(ByVal strSql As String, Optional ByVal intCommandTimeout As Integer = 60) As Boolean

        DbExecute = True
        Try
            With mConnection
                .CommandTimeout = intCommandTimeout
                ' adExecuteNoRecords tells ADO that no rows come back, so no recordset is built.
                .Execute(strSql, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
            End With
        Catch ex As Exception
            mstrエラー内容 = ex.Message
            mstrエラー内容 = mstrエラー内容 & vbCrLf & strSql
            DbExecute = False
        End Try

    End Function

    '============================================================================
    '機能：SQL文の実行（値はパラメータで渡す）
    '引数：SQL文（値の位置は ?）
    '　　：タイムアウト
    '　　：? の順の値
    '戻値：True - 成功、False - 失敗
    '============================================================================
    Public Function DbExecute(ByVal strSql As String, ByVal intCommandTimeout As Integer, ByVal ParamArray values() As Object) As Boolean

        DbExecute = True
        Try
            ' The recordset that Execute returns is dropped; only success or failure is reported.
            NewCommand(strSql, intCommandTimeout, values).Execute()
        Catch ex As Exception
            mstrエラー内容 = ex.Message
            mstrエラー内容 = mstrエラー内容 & vbCrLf & strSql
            DbExecute = False
        End Try

    End Function

    '============================================================================
    '機能：? の値をパラメータにしたコマンドの作成
    '引数：SQL文、タイムアウト、値
    '戻値：コマンド
    '============================================================================
    Private Function NewCommand(ByVal strSql As String, ByVal intCommandTimeout As Integer, ByVal values() As Object) As ADODB.Command

        ' Parameters are nameless and appended in the order given, so the Nth value fills the Nth
        ' ? marker.
        Dim objCommand As New ADODB.Command
        Dim objType As ADODB.DataTypeEnum
        objCommand.ActiveConnection = mConnection
        objCommand.CommandText = strSql
        objCommand.CommandTimeout = intCommandTimeout
        For Each value As Object In values
            ' Example: values 5, 5L and "x" become adInteger, adBigInt and adVarWChar; any other
            ' type code, such as Double, Boolean or Int16, also falls to adVarWChar.
            Select Case Convert.GetTypeCode(value)
                Case TypeCode.Int32
                    objType = ADODB.DataTypeEnum.adInteger
                Case TypeCode.Int64
                    objType = ADODB.DataTypeEnum.adBigInt
                Case TypeCode.DateTime
                    objType = ADODB.DataTypeEnum.adDate
                Case TypeCode.Decimal
                    objType = ADODB.DataTypeEnum.adNumeric
                Case Else
                    ' String; Nothing and DBNull are NULL
                    objType = ADODB.DataTypeEnum.adVarWChar
            End Select
            ' Every parameter is created with size 0 and input direction, whatever its type.
            objCommand.Parameters.Append(objCommand.CreateParameter("", objType, ADODB.ParameterDirectionEnum.adParamInput, 0, value))
        Next
        Return objCommand

    End Function

    Public Shared Function NullToSpace(ByVal var As Object) As Object
        ' Only DBNull becomes ""; Nothing is not DBNull and is returned unchanged.
        If IsDBNull(var) Then
            NullToSpace = ""
        Else
            NullToSpace = var
        End If
    End Function

    Public Shared Function NullToZero(ByVal var As Object) As Object
        If IsDBNull(var) Then
            ' A DBNull gives a boxed Integer 0; any other value keeps its own type.
            NullToZero = 0
        Else
            NullToZero = var
        End If
    End Function

    Public Shared Function To日付型(ByVal str日付 As Object) As String
        ' Example: when 西暦変換 yields the text T, the result is CAST('T' AS datetime), ready to
        ' place inside SQL text.
        Return "CAST('" & C日付.西暦変換(str日付, "yyyy/MM/dd") & "' AS datetime)"
    End Function


End Class
