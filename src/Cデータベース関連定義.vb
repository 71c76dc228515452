' Builds SQL text fragments and database-qualified table names, and converts ADO recordset field
' values into .NET types and the ProgressCode, InspectResultCode and TransferResultCode enums.
' Queries run through gobjDB.RsSelect; on failure an error message is shown and the method falls
' back to a default value. The database prefixes are filled in by InitializeTableName from
' gobjIni情報 on the first call to a Table* or GetSqlField* method, so gobjIni情報 must be loaded
' before those methods are used. SQL_PAY_FIXED and SQL_PAY_CHILD stay empty until SetSqlPay has
' run. The WHERE and ORDER BY builders vary their output by system mode (1 or any other value) and
' by government name.
Option Strict On
Option Explicit On

Imports System.Globalization.NumberStyles

''' <summary>
''' データベース各種定義クラス
''' </summary>
Public Class Cデータベース関連定義
#Region "内部定数"
  Friend Shared SQL_SERVER_NOW As String = "GETDATE()"
  ''' <summary>
  ''' Converting GETDATE() to nvarchar with style 111 (yyyy/mm/dd) and back to datetime drops the
  ''' time part, so this expression gives the current date at midnight.
  ''' </summary>
  Friend Shared SQL_SERVER_DATE As String = "CONVERT(datetime,CONVERT(nvarchar," & SQL_SERVER_NOW & ",111),111)"
  Friend Shared SQL_PAY_FIXED_FIELD As String = "p.[定額給付額区分]"
  Friend Shared SQL_PAY_CHILD_FIELD As String = "p.[子育て給付金フラグ]"
  ''' <summary>
  ''' SetSqlPay replaces $Pattern$ with WHEN clauses; any code with no matching WHEN gives 0. The
  ''' field names assume the query aliases its table as p.
  ''' </summary>
  Friend Shared SQL_PAY_FIXED_BASE As String = "(CASE " & SQL_PAY_FIXED_FIELD & " $Pattern$ ELSE 0 END)"
  Friend Shared SQL_PAY_CHILD_BASE As String = "(CASE " & SQL_PAY_CHILD_FIELD & " $Pattern$ ELSE 0 END)"
#End Region
#Region "定数・変数・列挙体"
  ''' <summary>
  ''' Filled by SetSqlPay; code that reads these fields before that call gets an empty string.
  ''' </summary>
  Friend SQL_PAY_FIXED As String = String.Empty 'SQL_PAY_FIXED_BASE対応クエリ
  Friend SQL_PAY_CHILD As String = String.Empty 'SQL_PAY_CHILD_BASE対応クエリ
  ''' <summary>
  ''' A row with code 1 and value 500 becomes WHEN '1' THEN 500; the value is inserted without
  ''' quotes.
  ''' </summary>
  Private Const SQL_PAY_PATTERN As String = "WHEN '$Code$' THEN $Value$"

  '任意項目内容保持用
  Public Const DEFAULT_TRUE_VALUE As String = "1"
  Public Const DEFAULT_FALSE_VALUE As String = "0"

  '既定値
  Private Const DBNAME_DEFAULT_MEMO As String = "臨時福祉給付金_メモ"

  ''' <summary>
  ''' Database prefixes of the form name + ".dbo."; Nothing means InitializeTableName has not set
  ''' them yet.
  ''' </summary>
  Private DBNAME_ACCEPT As String = Nothing
  Private DBNAME_RECIPIENT As String = Nothing
  Private DBNAME_MEMO As String = Nothing

  Private DBNAME_RECIPIENT_R As String = Nothing
  Private DBNAME_RECIPIENT_K As String = Nothing

  ''' <summary>
  ''' Function-call templates in which * marks where the field expression is substituted.
  ''' </summary>
  Private DBFUNCTION_CALC_AGE As String = Nothing
  Private DBFUNCTION_CHAR_TO_DATE As String = Nothing
  Private DBFUNCTION_GET_CHANGES_TEXT As String = Nothing

  ''' <summary>
  ''' The enum values are read once per instance, so the GetDB*Code methods can test membership by
  ''' looping over an array.
  ''' </summary>
  Private mProgressCodeValues As Integer() = CType([Enum].GetValues(GetType(ProgressCode)), Integer())
  Private mInspectResultCodeValues As Integer() = CType([Enum].GetValues(GetType(InspectResultCode)), Integer())
  Private mTransferResultCodeValues As Integer() = CType([Enum].GetValues(GetType(TransferResultCode)), Integer())
#End Region

  ''' <summary>
  ''' Reads the first row of the view ordered by key. The fixed default date is returned when the
  ''' query fails, when it returns no row, or when GetDBDate yields MinValue.
  ''' </summary>
  Friend Function GetDateDatum() As Date
    Dim dtmDatum As New Date(2014, 1, 1)
    Dim strSql As String = "SELECT TOP 1 [翻訳１]AS[Date]" &
                           " FROM " & TableAccept("v項目名_基準日") &
                           " ORDER BY [キー１] ASC;"

    Dim dtmResult As Date = Date.MinValue
    Dim rs As ADODB.Recordset = Nothing
    Dim bolResult As Boolean = gobjDB.RsSelect(strSql, rs, 60)
    If bolResult = True Then
      'データ取得
      Try
        If rs.EOF = False Then
          dtmResult = GetDBDate(rs.Fields("Date").Value)
        End If
      Catch ex As System.Exception
        メッセージ表示_エラー("基準日の情報取得中にエラーが発生しました。" & ex.Message, "")
        bolResult = False
      Finally
        rs.Close()
      End Try
    Else
      メッセージ表示_エラー("基準日の情報取得中にエラーが発生しました。" & gobjDB.エラー内容, "")
    End If
    rs = Nothing

    ' A failed read or an unparsable value leaves dtmResult at MinValue, so the default date is
    ' kept.
    If bolResult = True And dtmResult <> Date.MinValue Then
      dtmDatum = dtmResult
    End If

    Return dtmDatum
  End Function

  ''' <summary>
  ''' Nothing, DBNull and empty strings give the null Char. Longer strings are trimmed and parsed,
  ''' so " A " gives 'A', while "AB" makes Char.Parse throw a FormatException.
  ''' </summary>
  Friend Function GetDBChar(ByVal Value As Object) As Char
    If Value Is Nothing Then Return Nothing
    If IsDBNull(Value) Then Return Nothing

    Dim strValue As String = Value.ToString
    Select Case strValue.Length
      Case 0
        Return Nothing
      Case 1
        Return strValue(0)
      Case Else
        Return Char.Parse(strValue.Trim)
    End Select
  End Function

  ''' <summary>
  ''' For strings of 8 or more characters, the first 4 characters are read as the year, the next 2
  ''' as the month and the next 2 as the day. If that fails, for example "12345678" with month 56,
  ''' or if the string is shorter, the whole string is passed to C日付.Parse.
  ''' </summary>
  Friend Function GetDBDate(ByVal Value As Object) As Date
    If Value Is Nothing Then Return Date.MinValue
    If IsDBNull(Value) Then Return Date.MinValue
    If TypeOf Value Is Date Then Return CDate(Value)

    Dim strValue As String = Value.ToString.Trim
    If String.IsNullOrEmpty(strValue) Then Return Date.MinValue

    If strValue.Length >= 8 Then
      Dim dtmResult As Date = Date.MinValue

      Try
        Dim intYear As Integer = Integer.MinValue
        '年
        If Integer.TryParse(strValue.Substring(0, 4), intYear) = False Then
          ' Leaves dtmResult at MinValue, so control falls through to C日付.Parse.
          Exit Try
        End If
        '月
        Dim intMonth As Integer = Integer.Parse(strValue.Substring(4, 2), None)
        '日
        Dim intDay As Integer = Integer.Parse(strValue.Substring(6, 2), None)
        dtmResult = New Date(intYear, intMonth, intDay)
      Catch ex As System.Exception
        dtmResult = Date.MinValue
      End Try

      If dtmResult <> Date.MinValue Then
        Return dtmResult
      End If
    End If

    Return C日付.Parse(strValue)
  End Function

  Friend Function GetDBLong(ByVal Value As Object) As Long
    Return GetDBLong(Value, Long.MinValue)
  End Function

  ''' <summary>
  ''' Nothing, DBNull, and strings that are empty or only whitespace return the caller's null value.
  ''' Any other value goes through CLng, which throws on text that is not numeric.
  ''' </summary>
  Friend Function GetDBLong(ByVal Value As Object, ByRef lngNullValue As Long) As Long
    If Value Is Nothing Then Return lngNullValue
    If IsDBNull(Value) Then Return lngNullValue
    If TypeOf Value Is String Then
      If String.IsNullOrEmpty(CStr(Value)) Then Return lngNullValue
      If String.IsNullOrEmpty(CStr(Value).Trim) Then Return lngNullValue
    End If

    ' CLng rounds fractions to the nearest even number, so 2.5 becomes 2 and 3.5 becomes 4.
    Return CLng(Value)
  End Function

  ''' <summary>
  ''' Returns the matching enum member, or Fault for an unknown integer or a null value. Null
  ''' becomes Integer.MinValue, and members equal to MinValue or MaxValue are skipped, so null can
  ''' never match them.
  ''' </summary>
  Friend Function GetDBInspectResultCode(ByVal Value As Object) As InspectResultCode
    Dim intResult As Integer = GetDBInteger(Value)
    For i As Integer = 0 To mInspectResultCodeValues.Length - 1
      If mInspectResultCodeValues(i) <> Integer.MaxValue And _
         mInspectResultCodeValues(i) <> Integer.MinValue Then
        If intResult = mInspectResultCodeValues(i) Then Return CType(intResult, InspectResultCode)
      End If
    Next

    Return InspectResultCode.Fault
  End Function

  Friend Function GetDBInteger(ByVal Value As Object) As Integer
    Return GetDBInteger(Value, Integer.MinValue)
  End Function

  Friend Function GetDBInteger(ByVal Value As Object, ByRef intNullValue As Integer) As Integer
    If Value Is Nothing Then Return intNullValue
    If IsDBNull(Value) Then Return intNullValue
    If TypeOf Value Is String Then
      If String.IsNullOrEmpty(CStr(Value)) Then Return intNullValue
      If String.IsNullOrEmpty(CStr(Value).Trim) Then Return intNullValue
    End If

    Return CInt(Value)
  End Function

  ''' <summary>
  ''' Same lookup as GetDBInspectResultCode, but the member value 2147483646 is also skipped, and
  ''' unmatched values from 90 to 99 map to 保留P. For example, 93 gives 保留P and 100 gives Fault.
  ''' </summary>
  Friend Function GetDBProgressCode(ByVal Value As Object) As ProgressCode
    Dim intResult As Integer = GetDBInteger(Value)

    For i As Integer = 0 To mProgressCodeValues.Length - 1
      If mProgressCodeValues(i) <> Integer.MaxValue AndAlso _
         mProgressCodeValues(i) <> Integer.MinValue AndAlso _
         mProgressCodeValues(i) <> 2147483646 Then
        If intResult = mProgressCodeValues(i) Then Return CType(intResult, ProgressCode)
      End If
    Next

    If intResult >= 90 And intResult < 100 Then Return ProgressCode.保留P
    Return ProgressCode.Fault
  End Function

  Friend Function GetDBString(ByVal Value As Object) As String
    Return GetDBString(Value, String.Empty)
  End Function

  ''' <summary>
  ''' Nothing and DBNull return the caller's value; other values are returned untrimmed.
  ''' </summary>
  Friend Function GetDBString(ByVal Value As Object, ByRef strNullValue As String) As String
    If Value Is Nothing Then Return strNullValue
    If IsDBNull(Value) Then Return strNullValue

    Return Value.ToString()
  End Function

  Friend Function GetDBTransferResultCode(ByVal Value As Object) As TransferResultCode
    Dim intResult As Integer = GetDBInteger(Value)
    For i As Integer = 0 To mTransferResultCodeValues.Length - 1
      If mTransferResultCodeValues(i) <> Integer.MaxValue And _
         mTransferResultCodeValues(i) <> Integer.MinValue Then
        If intResult = mTransferResultCodeValues(i) Then Return CType(intResult, TransferResultCode)
      End If
    Next

    Return TransferResultCode.Fault
  End Function

  ''' <summary>
  ''' Reads the name from the view row whose key is '1' and returns strName, which stays Nothing
  ''' when the query fails or returns no row.
  ''' </summary>
  Friend Function GetGovernmentName() As String
    Dim strResult As String = String.Empty

    Dim strSql As String = "SELECT [翻訳１]AS[Name]" &
                           " FROM " & TableAccept("v項目名_自治体") &
                           " WHERE [キー1] = '1';"

    Dim strName As String = Nothing
    Dim rs As ADODB.Recordset = Nothing
    Dim bolResult As Boolean = gobjDB.RsSelect(strSql, rs, 60)
    If bolResult = True Then
      Try
        If rs.EOF = False Then
          strName = GetDBString(rs.Fields("Name").Value)
        End If
      Catch ex As System.Exception
        メッセージ表示_エラー("自治体名の情報取得中にエラーが発生しました。" & ex.Message, "")
        bolResult = False
      Finally
        rs.Close()
      End Try
    Else
      メッセージ表示_エラー("自治体名の情報取得中にエラーが発生しました。" & gobjDB.エラー内容, "")
    End If
    rs = Nothing

    If bolResult And Not String.IsNullOrEmpty(strName) Then strResult = strName

    Return strName
  End Function

  ''' <summary>
  ''' Gives '1' for True and '0' for False, the same characters as DEFAULT_TRUE_VALUE and
  ''' DEFAULT_FALSE_VALUE.
  ''' </summary>
  Friend Function GetNotReachDBValue(ByRef bolNotReach As Boolean) As Char
    Return CChar(IIf(bolNotReach, "1", "0"))
  End Function

  ''' <summary>
  ''' This method and the next two format a date through C日付.西暦変換 and wrap it in single quotes as a
  ''' SQL literal; they differ only in the format string.
  ''' </summary>
  Friend Function GetSqlDateValue(ByVal Value As Date) As String
    Return "'" & C日付.西暦変換(Value, "yyyy/MM/dd") & "'"
  End Function

  Friend Function GetSqlDateValueString(ByVal Value As Date) As String
    Return "'" & C日付.西暦変換(Value, "yyyyMMdd") & "'"
  End Function

  Friend Function GetSqlDateTimeValue(ByVal Value As Date) As String
    ' FFF omits trailing zero digits of the fraction, so a whole second prints with no digits
    ' after the period.
    Return "'" & C日付.西暦変換(Value, "yyyy/MM/dd HH:mm:ss.FFF") & "'"
  End Function

  ''' <summary>
  ''' Substitutes the field into the age template; "[x]" becomes the recipient prefix +
  ''' ASFN_年齢(CONVERT(nvarchar,GETDATE(),112),[x]), where style 112 is yyyymmdd.
  ''' </summary>
  Friend Function GetSqlFieldCalcAge(ByRef FieldName As String) As String
    InitializeTableName()
    Return DBFUNCTION_CALC_AGE.Replace("*", FieldName)
  End Function

  Friend Function GetSqlFieldCharToDate(ByRef FieldName As String) As String
    InitializeTableName()
    Return DBFUNCTION_CHAR_TO_DATE.Replace("*", FieldName)
  End Function

  Friend Function GetSqlFieldGetChangesText(ByRef FieldName As String) As String
    InitializeTableName()
    Return DBFUNCTION_GET_CHANGES_TEXT.Replace("*", FieldName)
  End Function

  Friend Function GetSqlFieldName(ByRef FieldName As String) As String
    Return "[" & FieldName & "]"
  End Function

  ''' <summary>
  ''' Doubles each embedded quote before quoting, so a'b becomes 'a''b'.
  ''' </summary>
  Friend Function GetSqlStringValue(ByVal Value As String) As String
    Return "'" & Value.Replace("'", "''") & "'"
  End Function

  Friend Function GetSqlOrderFamilyPerson(ByRef strGovernmentName As String) As String
    Return GetSqlOrderFamilyPerson(strGovernmentName, gSystemMode, String.Empty)
  End Function

  Friend Function GetSqlOrderFamilyPerson(ByRef strGovernmentName As String, ByRef strTableName As String) As String
    Return GetSqlOrderFamilyPerson(strGovernmentName, gSystemMode, strTableName)
  End Function

  ''' <summary>
  ''' strTableName is used as a prefix, so "p." with any mode other than 1 gives p.[臨給表示順]ASC.
  ''' </summary>
  Friend Function GetSqlOrderFamilyPerson(ByRef strGovernmentName As String, ByVal intSystemMode As Integer, ByRef strTableName As String) As String
    Dim strResult As String = String.Empty


    Select Case intSystemMode
      Case 1
        strResult = strTableName & "[子育表示順]ASC"
      Case Else
        strResult = strTableName & "[臨給表示順]ASC"
    End Select

    Return strResult

  End Function

  Friend Function GetSqlWhereTargetChildren() As String
    Dim strResult As String = String.Empty

    ' Selects rows whose current flag is '2' or whose history text contains a 2 anywhere.
    strResult += "([子育て給付金フラグ] = '2' OR [子育て給付判定履歴] LIKE '%2%')"

    Return strResult
  End Function

  Friend Function GetSqlWhereFamilyPerson(ByRef strGovernmentName As String, ByRef intFamilyCode As Long) As String
    Return GetSqlWhereFamilyPerson(strGovernmentName, intFamilyCode, String.Empty)
  End Function

  Friend Function GetSqlWhereFamilyPerson(ByRef strGovernmentName As String, ByRef intFamilyCode As Long, ByRef strTableName As String) As String
    Return GetSqlWhereFamilyPerson(strGovernmentName, gSystemMode, intFamilyCode, strTableName)
  End Function

  ''' <summary>
  ''' With mode 0, the default government, household code 5 and an empty prefix, the result is:
  ''' [世帯コード]=5 AND ([定額給付額区分]IN('1','2') OR [臨時給付判定履歴] LIKE '%1%' OR [臨時給付判定履歴] LIKE '%2%').
  ''' </summary>
  Friend Function GetSqlWhereFamilyPerson(ByRef strGovernmentName As String, ByVal intSystemMode As Integer,
                                          ByRef intFamilyCode As Long, ByRef strTableName As String) As String
    Dim strResult As String = String.Empty
    ' Long.MinValue means no household filter; the result then starts directly with the
    ' target-person group.
    If intFamilyCode <> Long.MinValue Then
      strResult = strTableName & "[世帯コード]=" & intFamilyCode.ToString
      ' For this one government name, the household code alone is the whole filter and the target
      ' conditions are not added.
      Select Case strGovernmentName
        Case "市川市"
          Return strResult
      End Select
    End If

    If Not String.IsNullOrEmpty(strResult) Then strResult += " AND "

    strResult += "(" & GetSqlWhereTargetPerson(strGovernmentName, intSystemMode, strTableName)

    Dim strHistory As String
    Select Case intSystemMode
      Case 1
        strHistory = strTableName & "[子育て給付判定履歴]"
      Case Else
        strHistory = strTableName & "[臨時給付判定履歴]"
    End Select
    ' Joining with the separator and then wrapping the result gives one LIKE '%k%' test per kind
    ' code, each combined with OR.
    Dim strTargets As String = String.Join("%' OR " & strHistory & " LIKE '%", GetTargetPersonKind(strGovernmentName, intSystemMode))
    strTargets = strHistory & " LIKE '%" & strTargets & "%'"

    strResult += " OR " & strTargets & ")"

    Return strResult
  End Function

  Friend Function GetSqlWhereTargetPerson(ByRef strGovernmentName As String) As String
    Return GetSqlWhereTargetPerson(strGovernmentName, gSystemMode, String.Empty)
  End Function

  Friend Function GetSqlWhereTargetPerson(ByRef strGovernmentName As String,
                                          ByRef strTableName As String) As String
    Return GetSqlWhereTargetPerson(strGovernmentName, gSystemMode, strTableName)
  End Function

  Friend Function GetSqlWhereTargetPerson(ByRef strGovernmentName As String, ByVal intSystemMode As Integer) As String
    Return GetSqlWhereTargetPerson(strGovernmentName, intSystemMode, String.Empty)

  End Function

  ''' <summary>
  ''' Mode 1 filters on the child flag. Other modes filter on the fixed-pay code, and for one
  ''' government name rows whose 続柄名 is 世帯主 also match whatever their code.
  ''' </summary>
  Friend Function GetSqlWhereTargetPerson(ByRef strGovernmentName As String, ByVal intSystemMode As Integer,
                                          ByRef strTableName As String) As String
    Select Case intSystemMode
      Case 1
        Return strTableName & "[子育て給付金フラグ]IN('" & String.Join("','", GetTargetPersonKind(strGovernmentName, intSystemMode)) & "')"
      Case Else
        Select Case strGovernmentName
          Case "越谷市"
            Return "(" & strTableName & "[定額給付額区分]IN('" & String.Join("','", GetTargetPersonKind(strGovernmentName, intSystemMode)) &
                        "') OR " & strTableName & "[続柄名]='世帯主')"
          Case Else
            Return strTableName & "[定額給付額区分]IN('" & String.Join("','", GetTargetPersonKind(strGovernmentName, intSystemMode)) & "')"
        End Select
    End Select
  End Function

  ''' <summary>
  ''' Mode 1 always returns {"1","2"}; other modes return a set that depends on the government name.
  ''' </summary>
  Friend Function GetTargetPersonKind(ByRef strGovernmentName As String, ByVal intSystemMode As Integer) As String()
    Select Case intSystemMode
      Case 1
        Return New String() {"1", "2"}
      Case Else
        Select Case strGovernmentName
          Case "越谷市"
            Return New String() {"1", "2"}
          Case "佐倉市"
            Return New String() {"1", "2", "3"}
          Case "市川市"
            Return New String() {"0", "1"}
          Case Else
            Return New String() {"1", "2"}
        End Select
    End Select
  End Function

  ''' <summary>
  ''' Select Case takes the first branch that matches, so 9 gives True, 15 gives False, 90 gives
  ''' True because Is &gt; 90 excludes it, and 91 gives False.
  ''' </summary>
  Friend Function IsUnlockPaySum(ByVal intProgressCode As Integer) As Boolean
    Select Case intProgressCode
      Case 4, 5, 6
        Return True
      Case 7, 8
        Return False
      Case 10 To 18
        Return False
      Case Is > 90
        Return False
      Case Else
        Return True
    End Select
  End Function

  ''' <summary>
  ''' Pass 0 builds the fixed-pay CASE from one view and pass 1 builds the child CASE from the
  ''' other, with each row becoming one WHEN clause. Only the first error is shown, and a pass that
  ''' fails leaves its field holding the literal $Pattern$ text.
  ''' </summary>
  Friend Sub SetSqlPay()
    'SQL_PAY_FIXED初期化
    SQL_PAY_FIXED = SQL_PAY_FIXED_BASE
    SQL_PAY_CHILD = SQL_PAY_CHILD_BASE

    Dim bolIsError As Boolean = False

    For i As Integer = 0 To 1
      Dim strSql As String = "SELECT [キー１]AS[Code],[翻訳２]AS[Value]" &
                             " FROM "
      Select Case i
        Case 0
          strSql &= TableAccept("v項目名_定額給付額区分")
        Case 1
          strSql &= TableAccept("v項目名_子育て給付金区分")
      End Select
      strSql &= " ORDER BY [キー１] ASC;"

      Dim rs As ADODB.Recordset = Nothing
      Dim bolResult As Boolean = gobjDB.RsSelect(strSql, rs, 60)
      If bolResult = True Then
        Try
          Dim strPattern As String = String.Empty
          Do Until rs.EOF
            If Not String.IsNullOrEmpty(strPattern) Then strPattern += " "
            strPattern += SQL_PAY_PATTERN.Replace("$Code$", GetDBString(rs.Fields("Code").Value)) _
                                         .Replace("$Value$", GetDBString(rs.Fields("Value").Value))
            rs.MoveNext()
          Loop

          Select Case i
            Case 0
              SQL_PAY_FIXED = SQL_PAY_FIXED.Replace("$Pattern$", strPattern)
            Case 1
              SQL_PAY_CHILD = SQL_PAY_CHILD.Replace("$Pattern$", strPattern)
          End Select
        Catch ex As System.Exception
          If bolIsError = False Then
            メッセージ表示_エラー("給付額の情報取得中にエラーが発生しました。" & ex.Message, "")
            bolIsError = True
          End If
          bolResult = False
        Finally
          rs.Close()
        End Try
      Else
        If bolIsError = False Then
          メッセージ表示_エラー("給付額の情報取得中にエラーが発生しました。" & gobjDB.エラー内容, "")
          bolIsError = True
        End If
      End If

      rs = Nothing
    Next

  End Sub

  ''' <summary>
  ''' Gives the configured prefix plus the bracketed name, for example name.dbo.[項目名].
  ''' </summary>
  Friend Function TableAccept(ByRef strTableName As String) As String
    InitializeTableName()

    Return DBNAME_ACCEPT & "[" & strTableName & "]"
  End Function

  Friend Function TableRecipient(ByRef strTableName As String) As String
    InitializeTableName()

    Return DBNAME_RECIPIENT & "[" & strTableName & "]"
  End Function

  ''' <summary>
  ''' Mode 0 uses the JR database, mode 1 the JK database, and any other mode the J database.
  ''' </summary>
  Friend Function TableRecipient(ByRef strTableName As String, ByVal intSystemMode As Integer) As String
    InitializeTableName()

    Select Case intSystemMode
      Case 0
        Return DBNAME_RECIPIENT_R & "[" & strTableName & "]"
      Case 1
        Return DBNAME_RECIPIENT_K & "[" & strTableName & "]"
      Case Else
        Return DBNAME_RECIPIENT & "[" & strTableName & "]"
    End Select
  End Function

  Friend Function TableMemo(ByRef strTableName As String) As String
    InitializeTableName()

    Return DBNAME_MEMO & "[" & strTableName & "]"
  End Function

  ''' <summary>
  ''' Every prefix except DBNAME_RECIPIENT is set only once. DBNAME_RECIPIENT is re-read on every
  ''' call, while the function templates keep the recipient prefix as it was on their first call. An
  ''' empty memo setting falls back to DBNAME_DEFAULT_MEMO.
  ''' </summary>
  Private Sub InitializeTableName()
    If DBNAME_ACCEPT Is Nothing Then
      DBNAME_ACCEPT = gobjIni情報.DB_DatabaseU & ".dbo."
    End If
    DBNAME_RECIPIENT = gobjIni情報.DB_DatabaseJ & ".dbo."
    If DBNAME_RECIPIENT_R Is Nothing Then
      DBNAME_RECIPIENT_R = gobjIni情報.DB_DatabaseJR & ".dbo."
    End If
    If DBNAME_RECIPIENT_K Is Nothing Then
      DBNAME_RECIPIENT_K = gobjIni情報.DB_DatabaseJK & ".dbo."
    End If
    If DBNAME_MEMO Is Nothing Then
      DBNAME_MEMO = gobjIni情報.DB_DatabaseM
      If String.IsNullOrEmpty(DBNAME_MEMO) Then
        DBNAME_MEMO = DBNAME_DEFAULT_MEMO
      End If
      DBNAME_MEMO &= ".dbo."
    End If
    If DBFUNCTION_CALC_AGE Is Nothing Then
      DBFUNCTION_CALC_AGE = DBNAME_RECIPIENT & "ASFN_年齢(CONVERT(nvarchar," & SQL_SERVER_NOW & ",112),*)"
    End If
    If DBFUNCTION_CHAR_TO_DATE Is Nothing Then
      DBFUNCTION_CHAR_TO_DATE = DBNAME_RECIPIENT & "ASFN_日付変換(*,'gggyy年MM月dd日',0)"
    End If
    If DBFUNCTION_GET_CHANGES_TEXT Is Nothing Then
      DBFUNCTION_GET_CHANGES_TEXT = DBNAME_RECIPIENT & "ASFN_異動事由(*)"
    End If
  End Sub


#Region "メンテナンスルーチン"
  ''' <summary>
  ''' Inserts one fixed 項目名 row when a select finds that it is not there; the check and the insert
  ''' are separate steps.
  ''' </summary>
  Public Sub MaintenanceDatabase()
    If sqlHasData("SELECT TOP 1 * FROM " & TableAccept("項目名") & " WHERE [項目種別コード]='38' AND [キー１]='4' AND [キー２]='0';") = False Then
      maintenanceExecute("INSERT INTO " & TableAccept("項目名") & "([項目種別コード],[キー１],[キー２],[翻訳１],[翻訳２])VALUES('38','4','0','貯蓄','4');")
    End If
  End Sub

  Private Sub maintenanceExecute(ByRef strSql As String)
    maintenanceExecute(strSql, Nothing)
  End Sub

  ''' <summary>
  ''' Runs one or two statements in a single transaction. The second statement is skipped when the
  ''' first fails or when it is empty, and any failure, including a failed commit, rolls the
  ''' transaction back.
  ''' </summary>
  Private Sub maintenanceExecute(ByRef strSql1 As String, ByRef strSql2 As String)
    Dim bolResult As Boolean = gobjDB.DbBeginTrans()

    bolResult = gobjDB.DbExecute(strSql1, 60)
    If bolResult = True AndAlso Not String.IsNullOrEmpty(strSql2) Then
      bolResult = gobjDB.DbExecute(strSql2, 60)
    End If
    If bolResult = True Then bolResult = gobjDB.DbCommitTrans()

    If bolResult = False Then gobjDB.DbRollbackTrans()
  End Sub

  ''' <summary>
  ''' True only when RsSelect succeeds and returns at least one row; an exception gives False.
  ''' </summary>
  Private Function sqlHasData(ByRef strSql As String) As Boolean
    Dim rs As ADODB.Recordset = Nothing
    Dim bolResult As Boolean = False
    Try
      bolResult = gobjDB.RsSelect(strSql, rs, 60)
      If rs Is Nothing Then
        bolResult = False
      Else
        If rs.EOF Then
          bolResult = False
        End If
      End If
    Catch ex As System.Exception
      bolResult = False
    Finally
      If rs IsNot Nothing Then
        rs.Close()
        rs = Nothing
      End If
    End Try
    Return bolResult
  End Function

  ''' <summary>
  ''' Compares the column names of a TOP 1 select with String.Equals, which is case-sensitive.
  ''' </summary>
  Private Function sqlHasField(ByRef strTableName As String, ByRef strFieldName As String) As Boolean
    Dim rs As ADODB.Recordset = Nothing
    Dim bolResult As Boolean = False
    Try
      bolResult = gobjDB.RsSelect("SELECT TOP 1 * FROM " & strTableName & ";", rs, 60)
      If rs Is Nothing Then
        bolResult = False
      Else
        bolResult = False
        For i As Integer = 0 To rs.Fields.Count - 1
          If rs.Fields(i).Name.Equals(strFieldName) Then
            bolResult = True
            Exit For
          End If
        Next
      End If
    Catch ex As System.Exception
      bolResult = False
    Finally
      If rs IsNot Nothing Then
        rs.Close()
        rs = Nothing
      End If
    End Try
    Return bolResult
  End Function
#End Region
End Class
