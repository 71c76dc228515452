' Authenticates a login against the user view and a cached reception-place list, then keeps the
' signed-in user's ID, password, category, place and system mode for reading through read-only
' properties. The place list is loaded on first use by getListAcceptPlace and cached in
' mListAcceptPlace; Login uses it to check the chosen place code. Login clears the stored state,
' checks its inputs in a fixed order, queries the user by ID and password, and on success stores
' the values read back from the database and writes the place index and mode to the ini file
' through gobjIni情報. Database failures reach the caller as exceptions thrown at the end of Login.
Imports System.Collections.ArrayList
Imports System.Globalization.CultureInfo

Imports ADODB

Public Class Cログイン処理
	''' <summary>
	''' 0 means success and small negatives are input or lookup failures; NONE and ERROR_EXCEPTION
	''' sit at the bottom of the Integer range so they cannot collide with those codes.
	''' </summary>
	Public Enum LoginState As Integer
		ログイン可 = 0
		ユーザーID未指定 = -1
		パスワード未指定 = -2
        受付場所未指定 = -3
        ユーザー未検出 = -11
        受付場所未検出 = -13
        NONE = Integer.MinValue
		ERROR_EXCEPTION = Integer.MinValue + 1
	End Enum
	''' <summary>
	''' Holds ComboItemAttribute entries; Nothing means not yet loaded or the last load failed.
	''' </summary>
	Private mListAcceptPlace As System.Collections.ArrayList = Nothing '受付場所リスト
	'ログインしたユーザーの情報
	Private mLoggedinUserID As String = String.Empty
	Private mLoggedinUserPassword As String = String.Empty
    Private mLoggedinUserKind As String = String.Empty
    Private mLoggedinAcceptPlaceCode As String = String.Empty
    Private mLoggedinAcceptPlaceName As String = String.Empty
    ''' <summary>
    ''' Integer.MinValue marks that no login has succeeded.
    ''' </summary>
    Private mLoggedinSystemMode As Integer = Integer.MinValue
    Public ReadOnly Property ListAcceptPlace() As ArrayList
        Get
            ' Loads on first read; an exception from the load passes straight to the caller.
            If mListAcceptPlace Is Nothing Then
                getListAcceptPlace()
            End If
            Return mListAcceptPlace
        End Get
    End Property
    Public ReadOnly Property LoggedinAcceptPlaceCode() As String
        Get
            Return mLoggedinAcceptPlaceCode
        End Get
    End Property
    Public ReadOnly Property LoggedinAcceptPlaceName() As String
        Get
            Return mLoggedinAcceptPlaceName
        End Get
    End Property
    Public ReadOnly Property LoggedinSystemMode() As Integer
        Get
            Return mLoggedinSystemMode
        End Get
    End Property
    Public ReadOnly Property LoggedinUserID() As String
        Get
            Return mLoggedinUserID
        End Get
    End Property
    Public ReadOnly Property LoggedinUserKind() As String
        Get
            Return mLoggedinUserKind
        End Get
    End Property
    Public ReadOnly Property LoggedinUserPassword() As String
        Get
            Return mLoggedinUserPassword
        End Get
    End Property
    Public Function Login(
        ByRef strUserID As String, _
        ByRef strPassword As String, _
        ByRef strAcceptPlaceCode As String, _
        ByRef bolSystemModeExtra As Boolean) As LoginState

        ' Passes True so ini save failures are shown to the user.
        Return Login(strUserID, strPassword, strAcceptPlaceCode, bolSystemModeExtra, True)
    End Function
    Public Function Login(
        ByRef strUserID As String, _
        ByRef strPassword As String, _
        ByRef strAcceptPlaceCode As String, _
        ByRef bolSystemModeExtra As Boolean, _
        ByRef bolShowIniErrorMessage As Boolean) As LoginState

        ' Reset first so a failed attempt leaves none of the previous user's data readable.
        mLoggedinUserID = String.Empty
		mLoggedinUserPassword = String.Empty
        mLoggedinUserKind = String.Empty
        mLoggedinAcceptPlaceCode = String.Empty
        mLoggedinAcceptPlaceName = String.Empty
        mLoggedinSystemMode = Integer.MinValue

        If mListAcceptPlace Is Nothing Then
            If getListAcceptPlace() = False Then
                Return LoginState.NONE
            End If
        End If
        ' Checked in order ID, password, place code, and the first missing one wins: with both ID
        ' and password empty the result is ユーザーID未指定.
        If String.IsNullOrEmpty(strUserID) Then
			Return LoginState.ユーザーID未指定
		End If
		If String.IsNullOrEmpty(strPassword) Then
			Return LoginState.パスワード未指定
        End If
        If String.IsNullOrEmpty(strAcceptPlaceCode) Then
            Return LoginState.受付場所未指定
        End If
        ' Integer.MinValue stays if no entry's Code equals the given code exactly.
        Dim intIndex As Integer = Integer.MinValue
        For i As Integer = 0 To mListAcceptPlace.Count - 1
            If (strAcceptPlaceCode.Equals(DirectCast(mListAcceptPlace(i), ComboItemAttribute).Code)) Then
                intIndex = i
                Exit For
            End If
        Next
        If intIndex = Integer.MinValue Then
            Return LoginState.受付場所未検出
        End If

		Dim rsLoggedinUser As Recordset
		Dim LoginValue As LoginState = LoginState.NONE
		Dim hException As Exception = Nothing
		Dim strUseID As String = Nothing
		Dim strPassword2 As String = Nothing
		Dim strUserKind As String = Nothing

		Dim strSQL As String
        strSQL = "SELECT [キー１]AS[ユーザーID],[翻訳１]AS[パスワード],[属性１]AS[ユーザー区分] FROM " & gobjDBRelate.TableAccept("v項目名_ユーザー")
        strSQL &= " WHERE [キー１]=" & gobjDBRelate.GetSqlStringValue(strUserID)
		strSQL &= " AND [翻訳１]=" & gobjDBRelate.GetSqlStringValue(strPassword)
		strSQL &= ";"
		rsLoggedinUser = Nothing
		If gobjDB.RsSelect(strSQL, rsLoggedinUser, 30) Then
			Try
				' Only the first matching row is read.
				If Not rsLoggedinUser.EOF Then
					LoginValue = LoginState.ログイン可
					strUseID = gobjDBRelate.GetDBString(rsLoggedinUser.Fields("ユーザーID").Value)
					strPassword2 = gobjDBRelate.GetDBString(rsLoggedinUser.Fields("パスワード").Value)
                    strUserKind = gobjDBRelate.GetDBString(rsLoggedinUser.Fields("ユーザー区分").Value)
                Else
                    LoginValue = LoginState.ユーザー未検出
                End If
            Catch ex As Exception
				hException = ex
				LoginValue = LoginState.ERROR_EXCEPTION
			Finally
				' Runs whether reading succeeded or threw, so the recordset is always closed once
				' the select succeeded.
				rsLoggedinUser.Close()
				rsLoggedinUser = Nothing
			End Try
		Else
			' The error text is wrapped in an exception that is thrown at the end, after the
			' success-only steps are skipped.
			hException = New Exception(gobjDB.エラー内容)
			LoginValue = LoginState.ERROR_EXCEPTION
        End If
        If LoginValue = LoginState.ログイン可 Then
            If bolSystemModeExtra Then
                mLoggedinSystemMode = CInt(frmログイン.enuSystemMode.EXTRA)
            Else
                mLoggedinSystemMode = CInt(frmログイン.enuSystemMode.STANDARD)
            End If

            mLoggedinUserID = strUseID '※検証後に取得した値を設定
            mLoggedinUserPassword = strPassword2 '※検証後に取得した値を設定
            mLoggedinUserKind = strUserKind
            With DirectCast(mListAcceptPlace(intIndex), ComboItemAttribute)
                mLoggedinAcceptPlaceCode = .Code
                mLoggedinAcceptPlaceName = .Text
            End With
        End If

        'iniファイルに保存
        If LoginValue = LoginState.ログイン可 Then
            Dim strErrorMessage As String = Nothing
            Dim blnResult As Boolean
            ' Saves the list position, not the code: the third entry in キー１ order is stored as
            ' "2".
            blnResult = gobjIni情報.出力(CIni情報.項目enum.受付場所, intIndex.ToString)
            If blnResult = False And bolShowIniErrorMessage Then
                strErrorMessage = "受付場所をiniファイルに保存できませんでした。"
            End If
            blnResult = gobjIni情報.出力(CIni情報.項目enum.動作モード, mLoggedinSystemMode.ToString)
            ' A second failure replaces the first message, so at most one message is shown.
            If blnResult = False And bolShowIniErrorMessage Then
                strErrorMessage = "動作モードをiniファイルに保存できませんでした。"
            End If
            If Not strErrorMessage Is Nothing Then
                メッセージ表示_情報(strErrorMessage, "")
            End If
        End If

        ' Thrown only after the stored state has been cleared, so a failed login leaves it empty.
        If Not hException Is Nothing Then Throw hException
		Return LoginValue
	End Function

    ''' <summary>
    ''' Fills the place list in ascending key order, reusing an existing list after clearing it. On
    ''' any failure the list is cleared, set to Nothing and the exception is thrown, so the next
    ''' access reloads; otherwise True is returned.
    ''' </summary>
    Private Function getListAcceptPlace() As Boolean
        Dim hException As Exception = Nothing
        If mListAcceptPlace Is Nothing Then
            mListAcceptPlace = New System.Collections.ArrayList
        Else
            mListAcceptPlace.Clear()
        End If
        Dim strSQL As String
        strSQL = "SELECT [キー１]AS[Code],[翻訳１]AS[Text] FROM " & gobjDBRelate.TableAccept("v項目名_受付場所") & " ORDER BY [キー１]ASC;"
        Dim rsTMP As ADODB.Recordset
        rsTMP = Nothing
        If gobjDB.RsSelect(strSQL, rsTMP, 60) Then
            Dim strCode As String
            Dim strText As String
            Try
                Do Until rsTMP.EOF
                    strCode = gobjDBRelate.GetDBString(rsTMP.Fields("Code").Value)
                    strText = gobjDBRelate.GetDBString(rsTMP.Fields("Text").Value)
                    mListAcceptPlace.Add(New ComboItemAttribute(strText, strCode, vbNullChar, Integer.MinValue))
                    rsTMP.MoveNext()
                Loop
            Catch ex As Exception
                hException = ex
            Finally
                rsTMP.Close()
            End Try
        Else
            hException = New Exception(gobjDB.エラー内容)
        End If
        rsTMP = Nothing
        If Not hException Is Nothing Then
            mListAcceptPlace.Clear()
            mListAcceptPlace = Nothing
            Throw hException
        End If
        Return (hException Is Nothing)
    End Function
End Class
