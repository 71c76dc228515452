' Copies rows from five base tables into matching history tables and adds stamp columns such as
' 履歴番号, 処理種別 and 処理日時. InitializeHistoryTableInfo must run first because it caches each history
' table's column list. Every insert is built by walking those columns in order and giving each one
' a key literal, a stamp expression or the same-named base column. The Insert* methods send one
' INSERT ... SELECT per call. BatchTargetSave* calls instead queue key sets in mBatchTargetSave,
' and BatchInsertHistory later turns them into grouped statements and runs them chunk by chunk,
' while Select* methods read the history back ordered by key and then by newest 履歴番号.
Option Explicit On
Option Strict On

Imports System.Text
Imports ADODB

''' <summary>
''' Holds only per-instance state: the cached column lists, the batch queue and the last error text.
''' Public methods report failure through their return value and ErrorMessage.
''' </summary>
Public Class C受付履歴管理
    ''' <summary>
    ''' Key field with a column name and, in subclasses, a typed value. The base class has no value,
    ''' so SqlFieldValue is empty and ValueValid is True. The parameterless getKeyFieldInfo* helpers
    ''' build arrays of these as templates, and the subclass types tell readers how to convert
    ''' recordset values.
    ''' </summary>
    Private Class FieldInfo
        Private mFieldName As String

        Public Sub New(ByVal strFieldName As String)
            mFieldName = strFieldName
        End Sub
        Public ReadOnly Property FieldName As String
            Get
                Return mFieldName
            End Get
        End Property
        ''' <summary>
        ''' Column name as written in SQL. It is delegated to gobjDBRelate.GetSqlFieldName, so every
        ''' generated condition and column list uses the same form.
        ''' </summary>
        Public ReadOnly Property SqlFieldName As String
            Get
                Return gobjDBRelate.GetSqlFieldName(mFieldName)
            End Get
        End Property
        Public Overridable ReadOnly Property SqlFieldValue As String
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' The base returns Nothing. EqualData calls GetType on Value on both sides, so both
        ''' operands need a non-Nothing Value.
        ''' </summary>
        Public Overridable ReadOnly Property Value As Object
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Subclasses return False for their 'not set' sentinel. getSqlHistorySelect and
        ''' SelectHistoryPersonFamily drop such fields from WHERE clauses, which is how a template
        ''' key set matches every value of that column.
        ''' </summary>
        Public Overridable ReadOnly Property ValueValid As Boolean
            Get
                Return True
            End Get
        End Property
        ''' <summary>
        ''' Equality used for duplicate detection in TargetInfo. Names must match first, then the
        ''' runtime types of Value, then the values. Integer, Long and String use their own
        ''' operators and anything else uses Equals. Example: Integer 5 and Long 5 under the same
        ''' name are unequal because their types differ.
        ''' </summary>
        Public Function EqualData(objFieldInfo As FieldInfo) As Boolean
            If Me.FieldName <> objFieldInfo.FieldName Then
                Return False
            End If
            Dim objValue As Object = Me.Value
            Dim objOpValue As Object = objFieldInfo.Value
            Dim valueTypeInfo As Type = objValue.GetType
            If valueTypeInfo IsNot objOpValue.GetType Then
                Return False
            End If
            If valueTypeInfo Is GetType(Integer) Then
                Return CInt(objValue) = CInt(objOpValue)
            ElseIf valueTypeInfo Is GetType(Long) Then
                Return CLng(objValue) = CLng(objOpValue)
            ElseIf valueTypeInfo Is GetType(String) Then
                Return CStr(objValue) = CStr(objOpValue)
            End If
            Return objValue.Equals(objOpValue)
        End Function
    End Class
    ''' <summary>
    ''' Integer key whose SQL literal is its plain decimal text. NONE (Integer.MinValue) marks it as
    ''' not set.
    ''' </summary>
    Private Class FieldInfoInteger
        Inherits FieldInfo

        Private mValue As Integer
        Public Sub New(ByVal strFieldName As String,
                       ByVal intValue As Integer)
            MyBase.New(strFieldName)
            mValue = intValue
        End Sub
        Public Overrides ReadOnly Property SqlFieldValue As String
            Get
                Return mValue.ToString
            End Get
        End Property
        Public Overrides ReadOnly Property Value As Object
            Get
                Return mValue
            End Get
        End Property
        Public Overrides ReadOnly Property ValueValid As Boolean
            Get
                Return mValue <> NONE
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Long key with a decimal literal. Long.MinValue marks it as not set, which matches what the
    ''' template builders pass for 世帯コード and 個人番号.
    ''' </summary>
    Private Class FieldInfoLong
        Inherits FieldInfo

        Private mValue As Long
        Public Sub New(ByVal strFieldName As String,
                       ByVal lngValue As Long)
            MyBase.New(strFieldName)
            mValue = lngValue
        End Sub
        Public Overrides ReadOnly Property SqlFieldValue As String
            Get
                Return mValue.ToString
            End Get
        End Property
        Public Overrides ReadOnly Property Value As Object
            Get
                Return mValue
            End Get
        End Property
        Public Overrides ReadOnly Property ValueValid As Boolean
            Get
                Return mValue <> Long.MinValue
            End Get
        End Property
    End Class
    ''' <summary>
    ''' String key quoted through GetSqlStringValue. Nothing or an empty string counts as not set.
    ''' </summary>
    Private Class FieldInfoString
        Inherits FieldInfo

        Private mValue As String
        Public Sub New(ByVal strFieldName As String,
                       ByVal strValue As String)
            MyBase.New(strFieldName)
            mValue = strValue
        End Sub
        Public Overrides ReadOnly Property SqlFieldValue As String
            Get
                Return gobjDBRelate.GetSqlStringValue(mValue)
            End Get
        End Property
        Public Overrides ReadOnly Property Value As Object
            Get
                Return mValue
            End Get
        End Property
        Public Overrides ReadOnly Property ValueValid As Boolean
            Get
                Return Not String.IsNullOrEmpty(mValue)
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Queue entry for one history table, kept as parallel lists. Entry i of mTargetKeys goes with
    ''' entry i of mTargetActions, so the two are only ever appended together in AddKeys. Count
    ''' reports the key sets kept after duplicates were dropped.
    ''' </summary>
    Private Class TargetInfo
        Private mTargetTable As HistoryTable
        Private mTargetActions As List(Of HistoryAction)
        Private mTargetKeys As List(Of FieldInfo())

        Public Sub New(ByRef intTable As HistoryTable)
            mTargetTable = intTable
            mTargetActions = New List(Of HistoryAction)
            mTargetKeys = New List(Of FieldInfo())
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return mTargetKeys.Count
            End Get
        End Property
        Public ReadOnly Property Table As HistoryTable
            Get
                Return mTargetTable
            End Get
        End Property
        ''' <summary>
        ''' Appends the pair only when no stored pair has the same action and field-by-field equal
        ''' keys. This way a where-based save that returns the same row twice queues it once.
        ''' </summary>
        Public Sub AddKeys(ByRef recKeys As FieldInfo(),
                           ByRef intAction As HistoryAction)
            If checkDuplication(recKeys, intAction) Then
                mTargetKeys.Add(recKeys)
                mTargetActions.Add(intAction)
            End If
        End Sub
        ''' <summary>
        ''' An out-of-range index falls back to UPDATE instead of throwing. getSqlHistoryBatchInsert
        ''' only asks for indexes 0 to Count-1.
        ''' </summary>
        Public Function GetAction(ByVal intIndex As Integer) As HistoryAction
            If intIndex >= 0 And intIndex < mTargetKeys.Count Then
                Return mTargetActions(intIndex)
            End If
            Return HistoryAction.UPDATE
        End Function
        ''' <summary>
        ''' An out-of-range index yields an empty array, so CopyKeys on a bad index returns an empty
        ''' array too.
        ''' </summary>
        Public Function GetKeys(ByVal intIndex As Integer) As FieldInfo()
            If intIndex >= 0 And intIndex < mTargetKeys.Count Then
                Return mTargetKeys(intIndex)
            End If
            Return New FieldInfo() {}
        End Function
        ''' <summary>
        ''' Returns True when the key set is new. Comparison is positional: the same fields in a
        ''' different order count as different, and sets of different lengths never match.
        ''' </summary>
        Private Function checkDuplication(ByRef recKeys As FieldInfo(),
                                          ByRef intAction As HistoryAction) As Boolean
            For intIndex As Integer = 0 To mTargetKeys.Count - 1
                If mTargetActions(intIndex) = intAction Then
                    Dim objKeys As FieldInfo() = mTargetKeys(intIndex)
                    If objKeys.Length = recKeys.Length Then
                        Dim blnEqual As Boolean = True
                        For intField As Integer = 0 To objKeys.Length - 1
                            blnEqual = objKeys(intField).EqualData(recKeys(intField))
                            If Not blnEqual Then Exit For
                        Next
                        If blnEqual Then
                            Return False
                        End If
                    End If
                End If
            Next

            Return True
        End Function
        ''' <summary>
        ''' Returns a copy of key set index with the named fields removed. Clone copies only the
        ''' array, so the FieldInfo objects stay shared with the stored set. For each listed name
        ''' only the first matching field is removed. Example: {種別コード, 国籍区分, 世帯コード} without "国籍区分"
        ''' gives {種別コード, 世帯コード}.
        ''' </summary>
        Public Function CopyKeys(index As Integer, ParamArray without() As String) As FieldInfo()
            Dim dest As FieldInfo() = DirectCast(GetKeys(index).Clone(), FieldInfo())
            Dim remove As FieldInfo
            If without IsNot Nothing AndAlso without.Any() Then
                '除外対象の項目名を検索
                For Each f As String In without
                    remove = dest.FirstOrDefault(Function(x) x.FieldName = f)
                    If remove IsNot Nothing Then
                        Dim i = Array.IndexOf(dest, remove)
                        ' Blanking the slot and filtering afterwards keeps the array length fixed
                        ' while later names are searched.
                        dest(i) = Nothing
                    End If
                Next
                'nullを削除
                dest = dest.Where(Function(f) f IsNot Nothing).ToArray()
            End If
            Return dest
        End Function
    End Class
    ''' <summary>
    ''' Which database holds a table. getSqlTableName turns each kind into a qualified name through
    ''' gobjDBRelate.
    ''' </summary>
    Private Enum DatabaseKind
        受付DB = 0
        受給者DB = 1
        メモ情報DB = 2
    End Enum
    ''' <summary>
    ''' The values index TABLE_NAME_BASE, TABLE_NAME_HISTORY, TABLE_DB_BASE, TABLE_DB_HISTORY and
    ''' mHistoryField. Each member's position must therefore match its entry in every array, and
    ''' InitializeHistoryTableInfo sizes the column cache by the member count.
    ''' </summary>
    Private Enum HistoryTable
        給付情報 = 0
        振込情報
        返金口座情報
        個人情報
        メモ情報
    End Enum

    ''' <summary>
    ''' Sentinel for an Integer key that is not set. FieldInfoInteger.ValueValid treats it as
    ''' absent.
    ''' </summary>
    Private Const NONE As Integer = Integer.MinValue
    ''' <summary>
    ''' Expression written into 処理日時 by every insert, so all rows of one statement carry the same
    ''' value.
    ''' </summary>
    Private SQL_SERVER_NOW As String = Cデータベース関連定義.SQL_SERVER_NOW
    Private SQL_SERVER_DATE As String = Cデータベース関連定義.SQL_SERVER_DATE

    ''' <summary>
    ''' Base table for each HistoryTable value. INSERT ... SELECT and the where-based batch saves
    ''' read from it.
    ''' </summary>
    Private TABLE_NAME_BASE As String() = New String() {"定額給付情報",
                                                        "振込情報",
                                                        "返金口座情報",
                                                        "個人情報",
                                                        "メモ情報"}
    ''' <summary>
    ''' History table for each HistoryTable value. DeleteAllHistory and InitializeHistoryTableInfo
    ''' walk the whole set.
    ''' </summary>
    Private TABLE_NAME_HISTORY As String() = New String() {"受付処理履歴_給付情報",
                                                           "受付処理履歴_振込情報",
                                                           "受付処理履歴_返金口座情報",
                                                           "受付処理履歴_個人情報",
                                                           "受付処理履歴_メモ情報"}
    ''' <summary>
    ''' Base 個人情報 rows come from 受給者DB and メモ情報 rows from メモ情報DB, while every history table below
    ''' lives in 受付DB.
    ''' </summary>
    Private TABLE_DB_BASE As DatabaseKind() = New DatabaseKind() {DatabaseKind.受付DB,
                                                                  DatabaseKind.受付DB,
                                                                  DatabaseKind.受付DB,
                                                                  DatabaseKind.受給者DB,
                                                                  DatabaseKind.メモ情報DB}
    Private TABLE_DB_HISTORY As DatabaseKind() = New DatabaseKind() {DatabaseKind.受付DB,
                                                                     DatabaseKind.受付DB,
                                                                     DatabaseKind.受付DB,
                                                                     DatabaseKind.受付DB,
                                                                     DatabaseKind.受付DB}
    ''' <summary>
    ''' Column names of each history table, in the order SELECT * returned them, indexed by
    ''' HistoryTable. The field is Nothing until InitializeHistoryTableInfo succeeds, and insert
    ''' value lists follow this order.
    ''' </summary>
    Private mHistoryField As List(Of String)() = Nothing
    Private mErrorMessage As String = String.Empty
    ''' <summary>
    ''' Pending batch entries. The first batchTargetSave call creates the list, and BatchTargetClear
    ''' sets it back to Nothing; BatchInsertHistory calls BatchTargetClear only after every
    ''' statement succeeded.
    ''' </summary>
    Private mBatchTargetSave As List(Of TargetInfo) = Nothing

    Public ReadOnly Property ErrorMessage As String
        Get
            Return mErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' Passes NONE, which is negative, so the intDoEventCount &gt; 0 test fails and the loop never
    ''' yields to the message loop.
    ''' </summary>
    Public Function BatchInsertHistory() As Boolean
        Return Me.BatchInsertHistory(NONE)
    End Function

    ''' <summary>
    ''' Generates SQL for up to 1000 queued entries at a time. Each statement runs on a delegate
    ''' thread, and the method waits for the previous statement before starting the next, so at most
    ''' one statement runs while the following SQL is built here. modifyKey is passed on to change
    ''' how 給付情報 history numbers are correlated. Returns False with ErrorMessage set when nothing is
    ''' queued or a statement fails.
    ''' </summary>
    Public Function BatchInsertHistory(ByRef intDoEventCount As Integer, Optional ByVal modifyKey As Boolean = False) As Boolean
        If mBatchTargetSave Is Nothing Then
            mErrorMessage = "処理履歴の設定に失敗しました。"
            Return False
        End If

        mErrorMessage = String.Empty
        Dim success As Boolean = True

        ' Every statement goes through the shared gobjDB with a 60-second timeout.
        Dim objDBTransaction = gobjDB
        Dim objInsert As Func(Of String, Boolean) = Function(s) objDBTransaction.DbExecute(s, 60)
        Dim objInsertAsyncState As IAsyncResult = Nothing


        'SQLの作成処理をスレッドで並列化する
        Dim sqlList As New List(Of String)
        '完了までクエリを発行するとエラーになるため
        'それなりの数をまとめたSQLを発行する
        '処理の必要がなくなった時点でInsert処理をスレッドで並列化する
        Dim sep As Integer = 1000
        ' Integer division gives the number of full chunks, and the loop runs one extra time for
        ' the remainder. Example: 2500 entries give loops = 2, so the passes cover 0-999,
        ' 1000-1999 and 2000-2499. With exactly 2000 entries the third pass takes nothing and
        ' produces no SQL.
        Dim loops = mBatchTargetSave.Count() \ sep
        Dim doEventCounter As Integer = 0
        For i As Integer = 0 To loops
            sqlList = getSqlHistoryBatchInsert(mBatchTargetSave.Skip(i * sep).Take(sep), modifyKey)

            For Each sql As String In sqlList
                ' Collects the previous statement's result before issuing another, so statements
                ' run in order on the single connection.
                If objInsertAsyncState IsNot Nothing Then
                    success = objInsert.EndInvoke(objInsertAsyncState)
                    objInsertAsyncState = Nothing
                    If Not success Then
                        mErrorMessage = gobjDB.エラー内容
                        Exit For
                    End If
                End If

                ' The wait for this statement happens on the next iteration or after the loops.
                objInsertAsyncState = objInsert.BeginInvoke(sql, Nothing, Nothing)
                doEventCounter += 1
                ' doEventCounter counts statements, not entries, and is scaled by sep. Example:
                ' intDoEventCount = 3000 yields to the message loop after every third statement.
                If intDoEventCount > 0 AndAlso (doEventCounter * sep) >= intDoEventCount Then
                    Application.DoEvents()
                    doEventCounter = 0
                End If
            Next

            ' On failure the inner loop has already cleared the pending handle, so the final wait
            ' below is skipped.
            If Not success Then
                Exit For
            End If
        Next

        ' Waits for the last statement issued.
        If objInsertAsyncState IsNot Nothing Then
            'Insert待ち
            success = objInsert.EndInvoke(objInsertAsyncState)
            objInsertAsyncState = Nothing
            If Not success Then
                mErrorMessage = gobjDB.エラー内容
            End If
        End If

        Application.DoEvents()

        ' The queue is kept on failure, so a later call regenerates and reissues every statement
        ' from the first chunk.
        If success Then
            BatchTargetClear()
        End If

        Return success
    End Function

    ''' <summary>
    ''' Builds the statements for one chunk. Entries are grouped by table and their key sets are
    ''' split by action. Each table yields one INSERT ... SELECT per non-empty action from UPDATE
    ''' through INSERT, plus one VALUES insert for deletes. It indexes mHistoryField, so
    ''' InitializeHistoryTableInfo must have succeeded.
    ''' </summary>
    Private Function getSqlHistoryBatchInsert(ByVal batch As IEnumerable(Of TargetInfo), modifiedKey As Boolean) As List(Of String)
        Dim result As New List(Of String)

        Dim groups = batch.GroupBy(Function(t) t.Table)
        ' The three lists are created once and cleared for each table group, so every group starts
        ' empty.
        Dim keysByAct As New Dictionary(Of HistoryAction, List(Of FieldInfo()))

        keysByAct(HistoryAction.UPDATE) = New List(Of FieldInfo())
        keysByAct(HistoryAction.INSERT) = New List(Of FieldInfo())
        keysByAct(HistoryAction.DELETE) = New List(Of FieldInfo())

        For Each g In groups
            Dim intTable As HistoryTable = g.Key

            'ターゲットテーブルから操作別にキーを検索
            keysByAct(HistoryAction.UPDATE).Clear()
            keysByAct(HistoryAction.INSERT).Clear()
            keysByAct(HistoryAction.DELETE).Clear()

            ' Key sets from every entry of this table are pooled, so one statement covers all
            ' queued rows with that action.
            For Each t In g
                For i As Integer = 0 To t.Count() - 1
                    keysByAct(t.GetAction(i)).Add(t.GetKeys(i))
                Next
            Next

            ' History and base table names are looked up by the table's enum position.
            Dim historyTableSql = getSqlTableName(TABLE_DB_HISTORY(CInt(intTable)), TABLE_NAME_HISTORY(CInt(intTable)))
            Dim infoTableSql = getSqlTableName(TABLE_DB_BASE(CInt(intTable)), TABLE_NAME_BASE(CInt(intTable)))

            'Insert,Update処理
            'まずは基礎となるSQL生成
            'キーで対象のレコードを特定する
            Dim exceptKeys As String() = New String() {}
            ' Fields named here are left out of the correlation that counts history numbers. 個人情報
            ' is numbered by 個人番号 alone even when rows were chosen by バーコード as well.
            Select Case intTable
                Case HistoryTable.個人情報
                    exceptKeys = New String() {"バーコード"}
            End Select

            ' With modifiedKey, 給付情報 drops 国籍区分 from the correlation. The two cases apply to
            ' different tables, so this assignment never overwrites the 個人情報 one.
            If modifiedKey Then
                Select Case intTable
                    Case HistoryTable.給付情報
                        exceptKeys = New String() {"国籍区分"}
                End Select
            End If

            ' Walks the action values from UPDATE to INSERT. Every value visited is used as a key
            ' of keysByAct, and deletes are emitted separately below.
            For act As HistoryAction = HistoryAction.UPDATE To HistoryAction.INSERT
                If keysByAct(act).Any() Then
                    Dim tmp As New List(Of String)
                    Dim where As String = ""
                    ' Each key set becomes a parenthesized AND of literals, and the sets are
                    ' joined with OR. Example: two provision sets give (種別コード=1 AND 世帯コード=10) OR
                    ' (種別コード=1 AND 世帯コード=11), with names written the way GetSqlFieldName writes
                    ' them.
                    For Each keyItems As FieldInfo() In keysByAct(act)
                        Dim whereCondition As String = ""
                        For intKey As Integer = 0 To keyItems.Length - 1
                            If intKey > 0 Then whereCondition &= " AND "
                            whereCondition &= keyItems(intKey).SqlFieldName & "=" & keyItems(intKey).SqlFieldValue
                        Next
                        tmp.Add("(" & whereCondition & ")")
                    Next
                    where = String.Join(" OR ", tmp.ToArray())

                    ' When 個人情報 keys include バーコード, a BETWEEN over the smallest and largest
                    ' barcode literal is ANDed in front of the OR list. Every key set in the list
                    ' must then carry バーコード, because First throws otherwise. Min and Max compare
                    ' the quoted literals as .NET strings.
                    If intTable = HistoryTable.個人情報 Then
                        If keysByAct(act).First().Any(Function(k) k.FieldName = "バーコード") Then
                            Dim bc As IEnumerable(Of String) = keysByAct(act).Select(Function(r) r.First(Function(k) k.FieldName = "バーコード").SqlFieldValue)
                            where = "([バーコード] BETWEEN " &
                                            bc.Min() &
                                            " AND " &
                                            bc.Max() &
                                            ") AND (" & where & ")"
                        End If
                    End If

                    ' Correlation fields come from the first key set only, so all sets pooled for
                    ' one table and action must share its field layout.
                    Dim excepts = keysByAct(act).First().Where(Function(f) Not exceptKeys.Contains(f.FieldName)).ToArray()

                    Dim baseKeyField As String = ""
                    ' Ties the history-number subquery to the base row being copied through the
                    ' alias base, as in 世帯コード=base.世帯コード. Each copied row therefore gets its own
                    ' next number.
                    baseKeyField = String.Join(" AND ", excepts.Select(Function(k) k.SqlFieldName & "=base." & k.SqlFieldName).ToArray())
                    If modifiedKey And intTable = HistoryTable.給付情報 Then
                        ' In this mode the correlation also requires the base row's 国籍区分 to be 0
                        ' or 1.
                        baseKeyField &= " AND [国籍区分] IN (0, 1)"
                    End If

                    Dim strValue As String = String.Empty
                    ' One select-list item per history column in cached order. The INSERT has no
                    ' column list, so this order must match the history table's.
                    For intHistoryField As Integer = 0 To mHistoryField(CInt(intTable)).Count - 1
                        Dim strField As String = mHistoryField(CInt(intTable))(intHistoryField)
                        Dim keyValue As String = String.Empty

                        If String.IsNullOrEmpty(keyValue) Then
                            Select Case strField
                                Case "履歴番号"
                                    ' Next history number for this base row: one more than the
                                    ' current maximum, or 1 when the row has no history yet.
                                    ' Example: existing numbers 1 and 2 give 3.
                                    keyValue = "(SELECT COALESCE(Max([履歴番号])+1, 1) FROM " &
                                               historyTableSql &
                                               " WHERE " &
                                               baseKeyField &
                                               ")AS[履歴番号]"
                                Case "処理種別"
                                    ' Format "d" writes the action's numeric value.
                                    keyValue = act.ToString("d")
                                ' The remaining stamps come from globals and are identical for
                                ' every row of the statement.
                                Case "処理日時"
                                    keyValue = SQL_SERVER_NOW
                                Case "ユーザー名"
                                    keyValue = gobjDBRelate.GetSqlStringValue(gobjユーザー.ユーザーID)
                                Case "処理実施場所"
                                    keyValue = gobjDBRelate.GetSqlStringValue(g受付場所コード)
                                Case "給付種別"
                                    keyValue = gSystemMode.ToString
                                Case "処理端末"
                                    keyValue = gobjDBRelate.GetSqlStringValue(gobjIni情報.端末名称)
                            End Select
                        End If

                        ' Any other column is copied from the same-named base column, so history
                        ' columns beyond the stamps must exist in the base table.
                        If String.IsNullOrEmpty(keyValue) Then
                            keyValue = gobjDBRelate.GetSqlFieldName(strField)
                        End If
                        If intHistoryField > 0 Then
                            strValue &= ","
                        End If
                        strValue &= keyValue
                    Next

                    Dim sqlStr = "INSERT INTO " & historyTableSql
                    ' One statement inserts history for every matching base row; for example, 1000
                    ' queued updates to one table become a single INSERT.
                    sqlStr = sqlStr & " SELECT " & strValue & " FROM " & infoTableSql & " AS base WHERE " & where & ";"
                    result.Add(sqlStr)
                End If
            Next

            'Delete処理
            '全キー項目をループ
            If keysByAct(HistoryAction.DELETE).Any() Then
                ' Deletes are written as a VALUES list with an explicit column list because the
                ' base rows may no longer exist to select from. Key columns take the key values, and
                ' columns other than the key and stamp columns are written as NULL.
                Dim sqlStr As String = "INSERT INTO " & historyTableSql
                sqlStr &= " ("
                ' Explicit column list in cached order, matching the value order built for each
                ' row below.
                For intField As Integer = 0 To mHistoryField(CInt(intTable)).Count() - 1
                    If intField > 0 Then
                        sqlStr &= ","
                    End If
                    sqlStr &= gobjDBRelate.GetSqlFieldName(mHistoryField(CInt(intTable))(intField))
                Next
                sqlStr &= ") VALUES "
                For Each _key In keysByAct(HistoryAction.DELETE)
                    ' The history number is counted with the key minus the excepted fields, while
                    ' the column values below use the full key set.
                    Dim key = _key.Where(Function(f) Not exceptKeys.Contains(f.FieldName)).ToArray()
                    Dim where As String = String.Join(" AND ", key.Select(Function(k) k.SqlFieldName & "=" & k.SqlFieldValue).ToArray())
                    Dim keyValues As String = ""
                    For intHistoryField As Integer = 0 To mHistoryField(CInt(intTable)).Count - 1
                        Dim strField As String = mHistoryField(CInt(intTable))(intHistoryField)
                        Dim keyValue As String = String.Empty

                        ' Key columns take the key literal itself.
                        For Each k As FieldInfo In _key
                            If strField = k.FieldName Then
                                keyValue = k.SqlFieldValue
                                Exit For
                            End If
                        Next

                        If String.IsNullOrEmpty(keyValue) Then
                            Select Case strField
                                Case "履歴番号"
                                    keyValue = "(SELECT COALESCE(Max([履歴番号])+1, 1) FROM " &
                                               historyTableSql &
                                               " WHERE " &
                                               where &
                                               ")"
                                Case "処理種別"
                                    keyValue = HistoryAction.DELETE.ToString("d")
                                Case "処理日時"
                                    keyValue = SQL_SERVER_NOW
                                Case "ユーザー名"
                                    keyValue = gobjDBRelate.GetSqlStringValue(gobjユーザー.ユーザーID)
                                Case "処理実施場所"
                                    keyValue = gobjDBRelate.GetSqlStringValue(g受付場所コード)
                                Case "給付種別"
                                    keyValue = gSystemMode.ToString
                                Case "処理端末"
                                    keyValue = gobjDBRelate.GetSqlStringValue(gobjIni情報.端末名称)
                            End Select
                        End If

                        ' Columns that are neither keys nor stamps are written as NULL.
                        If String.IsNullOrEmpty(keyValue) Then
                            keyValue = "NULL"
                        End If

                        If intHistoryField > 0 Then
                            keyValues &= ","
                        End If
                        keyValues &= keyValue
                    Next

                    sqlStr &= "(" & keyValues & "),"
                Next

                ' Drops the comma left after the last row tuple.
                sqlStr = sqlStr.Remove(sqlStr.Length - 1) & ";"

                result.Add(sqlStr)
            End If
        Next

        Return result
    End Function
    ''' <summary>
    ''' Empties and releases the queue. Until the next batchTargetSave starts a new list,
    ''' BatchInsertHistory reports an error.
    ''' </summary>
    Public Sub BatchTargetClear()
        If mBatchTargetSave IsNot Nothing Then
            mBatchTargetSave.Clear()
            mBatchTargetSave = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Queues one メモ情報 key set for the given codes. The action is stored with it and applied when
    ''' BatchInsertHistory runs.
    ''' </summary>
    Public Function BatchTargetSaveMemo(ByVal int種別コード As Integer,
                                        ByVal lng世帯コード As Long,
                                        ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.メモ情報, getKeyFieldInfoMemo(int種別コード, lng世帯コード), intAction)
    End Function
    ''' <summary>
    ''' Queues every base メモ情報 row matching strSqlWhere, read at once. The condition is inserted
    ''' verbatim into the SELECT.
    ''' </summary>
    Public Function BatchTargetSaveMemo(ByRef strSqlWhere As String,
                                        ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.メモ情報, getKeyFieldInfoMemo(), strSqlWhere, intAction)
    End Function
    ''' <summary>
    ''' bolNormal picks 振込情報 (True) or 返金口座情報 (False). Both use the same 種別コード and 世帯コード keys.
    ''' </summary>
    Public Function BatchTargetSavePayInfo(ByVal bolNormal As Boolean,
                                           ByVal int種別コード As Integer,
                                           ByVal lng世帯コード As Long,
                                           ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(getPayInfoHistoryTable(bolNormal), getKeyFieldInfoPayInfo(bolNormal, int種別コード, lng世帯コード), intAction)
    End Function
    Public Function BatchTargetSavePayInfo(ByVal bolNormal As Boolean,
                                           ByRef strSqlWhere As String,
                                           ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(getPayInfoHistoryTable(bolNormal), getKeyFieldInfoPayInfo(bolNormal), strSqlWhere, intAction)
    End Function
    Public Function BatchTargetSavePerson(ByVal lng個人番号 As Long,
                                          ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.個人情報, getKeyFieldInfoPerson(lng個人番号), intAction)
    End Function
    ''' <summary>
    ''' The key set holds バーコード first and then 個人番号. In the batch, バーコード adds a range condition but
    ''' is not used to count history numbers.
    ''' </summary>
    Public Function BatchTargetSavePerson(ByVal lng個人番号 As Long,
                                          ByVal strバーコード As String,
                                          ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.個人情報, getKeyFieldInfoPerson(lng個人番号, strバーコード), intAction)
    End Function
    Public Function BatchTargetSavePerson(ByRef strSqlWhere As String,
                                          ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.個人情報, getKeyFieldInfoPerson(), strSqlWhere, intAction)
    End Function
    Public Function BatchTargetSaveProvision(ByVal int種別コード As Integer,
                                             ByVal lng世帯コード As Long,
                                             ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.給付情報, getKeyFieldInfoProvision(int種別コード, lng世帯コード), intAction)
    End Function
    ''' <summary>
    ''' Including 国籍区分 places it between 種別コード and 世帯コード in the key set.
    ''' </summary>
    Public Function BatchTargetSaveProvision(ByVal int種別コード As Integer,
                                             ByVal int国籍区分 As Integer,
                                             ByVal lng世帯コード As Long,
                                             ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.給付情報, getKeyFieldInfoProvision(int種別コード, lng世帯コード, int国籍区分), intAction)
    End Function
    Public Function BatchTargetSaveProvision(ByRef strSqlWhere As String,
                                             ByRef intAction As HistoryAction) As Boolean
        Return batchTargetSave(HistoryTable.給付情報, getKeyFieldInfoProvision(), strSqlWhere, intAction)
    End Function

    ''' <summary>
    ''' Deletes every row of each history table and stops at the first failure. With bolInnerTrans
    ''' True the work runs in its own transaction, committed only if every delete succeeded and
    ''' rolled back otherwise. With False the caller's transaction is used and nothing is rolled
    ''' back here.
    ''' </summary>
    Public Function DeleteAllHistory(Optional ByVal bolInnerTrans As Boolean = True) As Boolean
        mErrorMessage = String.Empty
        Dim bolRet As Boolean = True

        If bolInnerTrans Then
            bolRet = gobjDB.DbBeginTrans()
            If Not bolRet Then
                mErrorMessage = gobjDB.エラー内容
                Return False
            End If
        End If
        ' Tables are cleared in HistoryTable order.
        For intIndex As Integer = 0 To TABLE_DB_HISTORY.Length - 1
            Dim strSql As String = "DELETE " &
                                   getSqlTableName(TABLE_DB_HISTORY(intIndex), TABLE_NAME_HISTORY(intIndex)) &
                                   ";"
            bolRet = gobjDB.DbExecute(strSql, 60)
            If Not bolRet Then
                mErrorMessage = gobjDB.エラー内容
                Exit For
            End If
        Next

        If bolInnerTrans Then
            If bolRet Then
                bolRet = gobjDB.DbCommitTrans()
                If Not bolRet Then
                    mErrorMessage = gobjDB.エラー内容
                End If
            End If
            If Not bolRet Then
                ' Reached after a failed delete or a failed commit.
                gobjDB.DbRollbackTrans()
            End If
        End If

        Return bolRet
    End Function

    ''' <summary>
    ''' Caches each history table's column names once, and later calls return True without touching
    ''' the database. SELECT TOP 1 * is used only for its field list, which the recordset exposes
    ''' even when the table is empty.
    ''' </summary>
    Public Function InitializeHistoryTableInfo() As Boolean
        mErrorMessage = String.Empty
        If mHistoryField IsNot Nothing Then Return True

        Dim success As Boolean = True
        Dim historyTableCount = System.Enum.GetNames(GetType(HistoryTable)).Length
        ReDim mHistoryField(0 To historyTableCount - 1)

        For intTable As Integer = 0 To historyTableCount - 1
            mHistoryField(intTable) = New List(Of String)
            Dim strSqlSelect As String = "SELECT TOP 1 * FROM " &
                                         getSqlTableName(TABLE_DB_HISTORY(intTable), TABLE_NAME_HISTORY(intTable)) &
                                         ";"

            Dim rs As Recordset = Nothing
            success = gobjDB.RsSelect(strSqlSelect, rs, 60)
            If success Then
                Try
                    For intField As Integer = 0 To rs.Fields.Count() - 1
                        mHistoryField(intTable).Add(rs.Fields(intField).Name)
                    Next
                Catch ex As Exception
                    mErrorMessage = ex.Message
                    success = False
                Finally
                    If rs IsNot Nothing Then
                        rs.Close()
                        rs = Nothing
                    End If
                End Try
            Else
                mErrorMessage = gobjDB.エラー内容
            End If
            If Not success Then
                Exit For
            End If
        Next

        ' Leaving a partly filled cache would make the early return above report success on later
        ' calls. Clearing it forces a full retry.
        If Not success Then
            For intTable As Integer = 0 To historyTableCount - 1
                If mHistoryField(intTable) IsNot Nothing Then
                    mHistoryField(intTable).Clear()
                    mHistoryField(intTable) = Nothing
                End If
            Next
            mHistoryField = Nothing
        End If
        Return success
    End Function

    ''' <summary>
    ''' Writes history for one memo key immediately. getSqlHistoryInsert returns an empty string
    ''' without the column cache, so InitializeHistoryTableInfo must have run.
    ''' </summary>
    Public Function InsertHistoryMemo(ByVal int種別コード As Integer,
                                      ByVal lng世帯コード As Long,
                                      ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        Dim strSql As String = getSqlHistoryInsert(HistoryTable.メモ情報, getKeyFieldInfoMemo(int種別コード, lng世帯コード), intAction)
        Dim bolRet As Boolean = gobjDB.DbExecute(strSql, 60)
        If Not bolRet Then
            mErrorMessage = gobjDB.エラー内容
        End If

        Return bolRet
    End Function

    Public Function InsertHistoryPayInfo(ByVal bolNormal As Boolean,
                                         ByVal int種別コード As Integer,
                                         ByVal lng世帯コード As Long,
                                         ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        Dim strSql As String = getSqlHistoryInsert(getPayInfoHistoryTable(bolNormal),
                                                   getKeyFieldInfoPayInfo(bolNormal, int種別コード, lng世帯コード),
                                                   intAction)
        Dim bolRet As Boolean = gobjDB.DbExecute(strSql, 60)
        If Not bolRet Then
            mErrorMessage = gobjDB.エラー内容
        End If

        Return bolRet
    End Function
    Public Function InsertHistoryPerson(ByVal lng個人番号 As Long,
                                        ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        Dim strSql As String = getSqlHistoryInsert(HistoryTable.個人情報, getKeyFieldInfoPerson(lng個人番号), intAction)
        Dim bolRet As Boolean = gobjDB.DbExecute(strSql, 60)
        If Not bolRet Then
            mErrorMessage = gobjDB.エラー内容
        End If

        Return bolRet
    End Function

    Public Function InsertHistoryPerson(ByVal lng個人番号 As Long,
                                        ByVal strバーコード As String,
                                        ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        ' Rows are selected by both バーコード and 個人番号, but the historyKey argument makes the history
        ' number count over 個人番号 alone.
        Dim strSql As String = getSqlHistoryInsert(HistoryTable.個人情報, getKeyFieldInfoPerson(lng個人番号, strバーコード), intAction, False, getKeyFieldInfoPerson(lng個人番号))
        Dim bolRet As Boolean = gobjDB.DbExecute(strSql, 60)
        If Not bolRet Then
            mErrorMessage = gobjDB.エラー内容
        End If

        Return bolRet
    End Function
    Public Function InsertHistoryProvision(ByVal int種別コード As Integer,
                                           ByVal lng世帯コード As Long,
                                           ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        Dim strSql As String = getSqlHistoryInsert(HistoryTable.給付情報, getKeyFieldInfoProvision(int種別コード, lng世帯コード), intAction)
        Dim bolRet As Boolean = gobjDB.DbExecute(strSql, 60)
        If Not bolRet Then
            mErrorMessage = gobjDB.エラー内容
        End If

        Return bolRet
    End Function

    Public Function InsertHistoryProvision(ByVal int種別コード As Integer,
                                           ByVal int国籍区分 As Integer,
                                           ByVal lng世帯コード As Long,
                                           ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        ' The copied rows must match all three keys, but history numbers are counted by 種別コード and
        ' 世帯コード, ignoring 国籍区分.
        Dim strSql As String = getSqlHistoryInsert(HistoryTable.給付情報, getKeyFieldInfoProvision(int種別コード, lng世帯コード, int国籍区分), intAction, False, getKeyFieldInfoProvision(int種別コード, lng世帯コード))
        Dim bolRet As Boolean = gobjDB.DbExecute(strSql, 60)
        If Not bolRet Then
            mErrorMessage = gobjDB.エラー内容
        End If

        Return bolRet
    End Function

    ''' <summary>
    ''' Reads the memo history for one key, newest history number first. On failure it returns
    ''' Nothing with ErrorMessage set. On success the recordset is handed to the caller without
    ''' being closed here.
    ''' </summary>
    Public Function SelectHistoryMemo(ByVal int種別コード As Integer,
                                      ByVal lng世帯コード As Long) As Recordset
        mErrorMessage = String.Empty
        Dim listKey As New List(Of FieldInfo())
        listKey.Add(getKeyFieldInfoMemo(int種別コード, lng世帯コード))
        Dim strSql As String = getSqlHistorySelect(HistoryTable.メモ情報, listKey)
        listKey.Clear()
        Dim rs As New Recordset
        Dim success As Boolean = gobjDB.RsSelect(strSql, rs, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            rs = Nothing
        End If

        Return rs
    End Function
    Public Function SelectHistoryPayInfo(ByVal bolNormal As Boolean,
                                         ByVal int種別コード As Integer,
                                         ByVal lng世帯コード As Long) As Recordset
        mErrorMessage = String.Empty
        Dim listKey As New List(Of FieldInfo())
        listKey.Add(getKeyFieldInfoPayInfo(bolNormal, int種別コード, lng世帯コード))
        Dim strSql As String = getSqlHistorySelect(getPayInfoHistoryTable(bolNormal), listKey)
        listKey.Clear()
        Dim rs As New Recordset
        Dim success As Boolean = gobjDB.RsSelect(strSql, rs, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            rs = Nothing
        End If

        Return rs
    End Function
    ''' <summary>
    ''' Reads 個人情報 history for every 個人番号 sharing one 世帯コード. It first reads the distinct バーコード and
    ''' 個人番号 pairs with that 世帯コード from the base table. It then selects history for those pairs
    ''' joined with OR.
    ''' </summary>
    Public Function SelectHistoryPersonFamily(ByVal lng世帯コード As Long) As Recordset
        mErrorMessage = String.Empty

        ' Long.MinValue is the 'not set' sentinel and would leave the base query without a filter.
        If lng世帯コード = Long.MinValue Then
            mErrorMessage = "履歴情報を取得するための世帯コードが指定されていません。"
            Return Nothing
        End If

        ' The template is {バーコード, 個人番号}: String.Empty is not Nothing, so the barcode field is
        ' included. Its types decide how each column is read back.
        Dim listField As FieldInfo() = getKeyFieldInfoPerson()

        'SELECTするキー
        Dim strFields As New StringBuilder
        For intIndex As Integer = 0 To listField.Length - 1
            If intIndex > 0 Then
                strFields.Append(",")
            End If
            strFields.Append(listField(intIndex).SqlFieldName)
        Next

        'where条件
        Dim recKeys = getKeyFieldInfoProvision(NONE, lng世帯コード)
        Dim strWhere As New StringBuilder
        For intIndex As Integer = 0 To recKeys.Length - 1
            If recKeys(intIndex).ValueValid Then
                If strWhere.Length > 0 Then
                    strWhere.Append(" AND ")
                End If
                strWhere.AppendFormat("{0}={1}",
                                      recKeys(intIndex).SqlFieldName,
                                      recKeys(intIndex).SqlFieldValue)
            End If
        Next

        Dim sqlInfo As String
        sqlInfo = "SELECT DISTINCT " & strFields.ToString()
        sqlInfo &= " FROM " & getSqlTableName(TABLE_DB_BASE(CInt(HistoryTable.個人情報)), TABLE_NAME_BASE(CInt(HistoryTable.個人情報)))
        If strWhere.Length > 0 Then
            sqlInfo &= " WHERE " & strWhere.ToString()
        End If

        sqlInfo &= ";"
        Dim rs As New Recordset
        Dim success As Boolean = gobjDB.RsSelect(sqlInfo, rs, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            sqlInfo = Nothing
            Return Nothing
        End If

        Dim listKey As New List(Of FieldInfo())
        Try
            Do While Not rs.EOF
                Dim keyFields(listField.Length - 1) As FieldInfo
                For intKeyFieldIndex As Integer = 0 To listField.Length - 1
                    Dim strFieldName As String = listField(intKeyFieldIndex).FieldName
                    ' The template's types decide the converter, and the template holds only a
                    ' String field and a Long field.
                    If TypeOf (listField(intKeyFieldIndex)) Is FieldInfoInteger Then
                        keyFields(intKeyFieldIndex) = New FieldInfoInteger(strFieldName, gobjDBRelate.GetDBInteger(rs.Fields(strFieldName).Value))
                    ElseIf TypeOf (listField(intKeyFieldIndex)) Is FieldInfoLong Then
                        keyFields(intKeyFieldIndex) = New FieldInfoLong(strFieldName, gobjDBRelate.GetDBLong(rs.Fields(strFieldName).Value))
                    ElseIf TypeOf (listField(intKeyFieldIndex)) Is FieldInfoString Then
                        keyFields(intKeyFieldIndex) = New FieldInfoString(strFieldName, gobjDBRelate.GetDBString(rs.Fields(strFieldName).Value))
                    End If
                Next
                listKey.Add(keyFields)
                rs.MoveNext()
            Loop
        Catch ex As Exception
            mErrorMessage = ex.Message
            success = False
        Finally
            If rs IsNot Nothing Then
                rs.Close()
                rs = Nothing
            End If
        End Try
        ' success is reused here. On a read error the Catch cleared it, and the Finally has
        ' already closed the recordset.
        If Not success Then
            Return Nothing
        End If

        ' If no base rows matched, listKey is empty and the select has no WHERE, so the whole 個人情報
        ' history is returned.
        Dim strSql As String = getSqlHistorySelect(HistoryTable.個人情報, listKey)
        listKey.Clear()
        Dim rsHistory As New Recordset
        success = gobjDB.RsSelect(strSql, rsHistory, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            rsHistory = Nothing
        End If

        Return rsHistory
    End Function
    Public Function SelectHistoryPerson(ByVal lng個人番号 As Long) As Recordset
        mErrorMessage = String.Empty
        Dim listKey As New List(Of FieldInfo())
        listKey.Add(getKeyFieldInfoPerson(lng個人番号))
        Dim strSql As String = getSqlHistorySelect(HistoryTable.個人情報, listKey)
        listKey.Clear()
        Dim rs As New Recordset
        Dim success As Boolean = gobjDB.RsSelect(strSql, rs, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            rs = Nothing
        End If

        Return rs
    End Function
    Public Function SelectHistoryProvision(ByVal int種別コード As Integer,
                                            ByVal lng世帯コード As Long) As Recordset
        mErrorMessage = String.Empty
        Dim listKey As New List(Of FieldInfo())
        listKey.Add(getKeyFieldInfoProvision(int種別コード, lng世帯コード))
        Dim strSql As String = getSqlHistorySelect(HistoryTable.給付情報, listKey)
        listKey.Clear()
        Dim rs As New Recordset
        Dim success As Boolean = gobjDB.RsSelect(strSql, rs, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            rs = Nothing
        End If

        Return rs
    End Function
    Public Function SelectHistoryProvision(ByVal int種別コード As Integer,
                                            ByVal int国籍区分 As Integer,
                                            ByVal lng世帯コード As Long) As Recordset
        mErrorMessage = String.Empty
        Dim listKey As New List(Of FieldInfo())
        listKey.Add(getKeyFieldInfoProvision(int種別コード, lng世帯コード, int国籍区分))
        Dim strSql As String = getSqlHistorySelect(HistoryTable.給付情報, listKey)
        listKey.Clear()
        Dim rs As New Recordset
        Dim success As Boolean = gobjDB.RsSelect(strSql, rs, 60)
        If Not success Then
            mErrorMessage = gobjDB.エラー内容
            rs = Nothing
        End If

        Return rs
    End Function

    ''' <summary>
    ''' Always returns True. It creates the queue on first use and adds a new TargetInfo holding
    ''' this single key set. Duplicates are removed only within one TargetInfo, so the same key
    ''' queued by two calls is kept twice.
    ''' </summary>
    Private Function batchTargetSave(ByRef intTable As HistoryTable,
                                     ByRef recKeys As FieldInfo(),
                                     ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty

        If mBatchTargetSave Is Nothing Then
            mBatchTargetSave = New List(Of TargetInfo)
        End If

        Dim info As New TargetInfo(intTable)
        info.AddKeys(recKeys, intAction)
        mBatchTargetSave.Add(info)

        Return True
    End Function
    ''' <summary>
    ''' Reads the key columns of base rows matching strSqlWhere and queues them as one TargetInfo,
    ''' with AddKeys dropping duplicates. An empty strSqlWhere selects every row. On a read error
    ''' nothing is queued and ErrorMessage is set.
    ''' </summary>
    Private Function batchTargetSave(ByRef intTable As HistoryTable,
                                     ByRef recKeys As FieldInfo(),
                                     ByRef strSqlWhere As String,
                                     ByRef intAction As HistoryAction) As Boolean
        mErrorMessage = String.Empty
        If mBatchTargetSave Is Nothing Then
            mBatchTargetSave = New List(Of TargetInfo)
        End If

        Dim info As New TargetInfo(intTable)

        'SELECTするキー
        Dim strSql As String = "SELECT "
        For intIndex As Integer = 0 To recKeys.Length - 1
            If intIndex > 0 Then
                strSql &= ","
            End If
            strSql &= recKeys(intIndex).SqlFieldName
        Next
        strSql &= " FROM " &
                  getSqlTableName(TABLE_DB_BASE(CInt(intTable)), TABLE_NAME_BASE(CInt(intTable)))
        If Not String.IsNullOrEmpty(strSqlWhere) Then
            strSql &= " WHERE " & strSqlWhere
        End If
        strSql &= ";"

        Dim rs As Recordset = Nothing
        Dim success As Boolean = gobjDB.RsSelect(strSql, rs, 60)
        If success Then
            Try
                Do While Not rs.EOF
                    ' Builds a typed key set per row following the template's types. Any other
                    ' type becomes a valueless FieldInfo.
                    Dim values(recKeys.Length - 1) As FieldInfo
                    For intKey As Integer = 0 To recKeys.Length - 1
                        Dim strFieldName As String = recKeys(intKey).FieldName
                        If recKeys(intKey).GetType Is GetType(FieldInfoInteger) Then
                            values(intKey) = New FieldInfoInteger(strFieldName, gobjDBRelate.GetDBInteger(rs.Fields(strFieldName).Value))
                        ElseIf recKeys(intKey).GetType Is GetType(FieldInfoLong) Then
                            values(intKey) = New FieldInfoLong(strFieldName, gobjDBRelate.GetDBLong(rs.Fields(strFieldName).Value))
                        ElseIf recKeys(intKey).GetType Is GetType(FieldInfoString) Then
                            values(intKey) = New FieldInfoString(strFieldName, gobjDBRelate.GetDBString(rs.Fields(strFieldName).Value))
                        Else
                            values(intKey) = New FieldInfo(strFieldName)
                        End If
                    Next

                    info.AddKeys(values, intAction)

                    rs.MoveNext()
                Loop
            Catch ex As Exception
                mErrorMessage = ex.Message
                success = False
            Finally
                If rs IsNot Nothing Then
                    rs.Close()
                    rs = Nothing
                End If
            End Try
        Else
            mErrorMessage = gobjDB.エラー内容
        End If

        ' The entry is added only after every row was read, so a failure leaves the queue
        ' unchanged.
        If success Then
            mBatchTargetSave.Add(info)
        End If

        Return success
    End Function

    ''' <summary>
    ''' Template key set {種別コード, 世帯コード} with both values at their sentinels.
    ''' </summary>
    Private Function getKeyFieldInfoMemo() As FieldInfo()
        Return getKeyFieldInfoMemo(NONE, Long.MinValue)
    End Function
    Private Function getKeyFieldInfoMemo(ByRef int種別コード As Integer,
                                         ByRef lng世帯コード As Long) As FieldInfo()
        Dim recKey As FieldInfo = New FieldInfoInteger("種別コード", int種別コード)
        Dim recKey2 As FieldInfo = New FieldInfoLong("世帯コード", lng世帯コード)

        Return New FieldInfo() {recKey, recKey2}
    End Function
    ''' <summary>
    ''' Template pay key set {種別コード, 世帯コード}; bolNormal does not change the fields.
    ''' </summary>
    Private Function getKeyFieldInfoPayInfo(ByVal bolNormal As Boolean) As FieldInfo()
        Return getKeyFieldInfoPayInfo(bolNormal, NONE, Long.MinValue)
    End Function
    Private Function getKeyFieldInfoPayInfo(ByVal bolNormal As Boolean,
                                            ByRef int種別コード As Integer,
                                            ByRef lng世帯コード As Long) As FieldInfo()
        Dim recKey As FieldInfo = New FieldInfoInteger("種別コード", int種別コード)
        Dim recKey2 As FieldInfo = New FieldInfoLong("世帯コード", lng世帯コード)

        Return New FieldInfo() {recKey, recKey2}
    End Function
    ''' <summary>
    ''' Template {バーコード, 個人番号} with sentinel values.
    ''' </summary>
    Private Function getKeyFieldInfoPerson() As FieldInfo()
        Return getKeyFieldInfoPerson(Long.MinValue, String.Empty)
    End Function
    ''' <summary>
    ''' Without a barcode argument the key set is just {個人番号}. With one it is {バーコード, 個人番号}, barcode
    ''' first.
    ''' </summary>
    Private Function getKeyFieldInfoPerson(ByRef lng個人番号 As Long,
                                           Optional ByVal strバーコード As String = Nothing) As FieldInfo()
        Dim recKey As FieldInfo = New FieldInfoLong("個人番号", lng個人番号)
        If strバーコード Is Nothing Then
            Return New FieldInfo() {recKey}
        End If
        Dim recKey2 As FieldInfo = New FieldInfoString("バーコード", strバーコード)
        Return New FieldInfo() {recKey2, recKey}
    End Function
    ''' <summary>
    ''' Passing NONE instead of -1 for 国籍区分 makes the template three fields long: {種別コード, 国籍区分,
    ''' 世帯コード}.
    ''' </summary>
    Private Function getKeyFieldInfoProvision() As FieldInfo()
        Return getKeyFieldInfoProvision(NONE, Long.MinValue, NONE)
    End Function
    ''' <summary>
    ''' -1 means leave 国籍区分 out. Any other value, including NONE, adds it between the other two
    ''' keys.
    ''' </summary>
    Private Function getKeyFieldInfoProvision(ByRef int種別コード As Integer,
                                              ByRef lng世帯コード As Long,
                                              Optional ByVal int国籍区分 As Integer = -1) As FieldInfo()
        Dim recKey1 As FieldInfo = New FieldInfoInteger("種別コード", int種別コード)
        Dim recKey2 As FieldInfo = New FieldInfoLong("世帯コード", lng世帯コード)
        If int国籍区分 = -1 Then
            Return New FieldInfo() {recKey1, recKey2}
        End If

        Dim recKey3 As FieldInfo = New FieldInfoInteger("国籍区分", int国籍区分)
        Return New FieldInfo() {recKey1, recKey3, recKey2}
    End Function
    ''' <summary>
    ''' False maps to 返金口座情報 and True to 振込情報.
    ''' </summary>
    Private Function getPayInfoHistoryTable(ByRef bolNormal As Boolean) As HistoryTable
        If bolNormal = False Then
            Return HistoryTable.返金口座情報
        End If
        Return HistoryTable.振込情報
    End Function
    ''' <summary>
    ''' Builds one immediate history insert. Each history column takes, in order of preference, the
    ''' key literal when it is a key field, a stamp expression, or the same-named base column. The
    ''' SELECT copies the base rows matching all of recKey. Returns an empty string when the column
    ''' cache is not loaded.
    ''' </summary>
    Private Function getSqlHistoryInsert(ByRef intTable As HistoryTable,
                                         ByRef recKey As FieldInfo(),
                                         ByRef intAction As HistoryAction,
                                         Optional ByVal bolDeleteAfter As Boolean = False,
                                         Optional ByVal historyKey As FieldInfo() = Nothing) As String
        If mHistoryField Is Nothing Then Return String.Empty

        Dim historyTableSql As String = getSqlTableName(TABLE_DB_HISTORY(CInt(intTable)), TABLE_NAME_HISTORY(CInt(intTable)))
        Dim infoTableSql As String = getSqlTableName(TABLE_DB_BASE(CInt(intTable)), TABLE_NAME_BASE(CInt(intTable)))
        Dim where As String = String.Empty
        Dim strWhere As String
        For intIndex As Integer = 0 To recKey.Length - 1
            If intIndex > 0 Then
                where &= " AND "
            End If
            where = where & recKey(intIndex).SqlFieldName & "=" & recKey(intIndex).SqlFieldValue
        Next

        '上書き
        strWhere = where
        If historyKey IsNot Nothing Then
            ' historyKey replaces recKey only in the history-number subquery. For example,
            ' InsertHistoryPerson with a barcode counts numbers by 個人番号 alone.
            strWhere = String.Join(" AND ", historyKey.Select(Function(k) k.SqlFieldName & "=" & k.SqlFieldValue).ToArray())
        End If

        Dim strValue As String = String.Empty
        For intHistoryField As Integer = 0 To mHistoryField(CInt(intTable)).Count - 1
            Dim strField As String = mHistoryField(CInt(intTable))(intHistoryField)
            Dim strValueSub As String = String.Empty

            'キーになっているフィールド
            For intKeyIndex As Integer = 0 To recKey.Length - 1
                If strField = recKey(intKeyIndex).FieldName Then
                    strValueSub = recKey(intKeyIndex).SqlFieldValue
                    Exit For
                End If
            Next
            ' Stamp columns are filled only when the column is not a key.
            If String.IsNullOrEmpty(strValueSub) Then
                Select Case strField
                    Case "履歴番号"
                        strValueSub = "(SELECT COALESCE(Max([履歴番号])+1, 1) FROM " &
                                      historyTableSql &
                                      " WHERE " &
                                      strWhere &
                                      ")AS[履歴番号]"
                    Case "処理種別"
                        strValueSub = intAction.ToString("d")
                    Case "処理日時"
                        strValueSub = SQL_SERVER_NOW
                    Case "ユーザー名"
                        strValueSub = gobjDBRelate.GetSqlStringValue(gobjユーザー.ユーザーID)
                    Case "処理実施場所"
                        strValueSub = gobjDBRelate.GetSqlStringValue(g受付場所コード)
                    Case "給付種別"
                        strValueSub = gSystemMode.ToString
                    Case "処理端末"
                        strValueSub = gobjDBRelate.GetSqlStringValue(gobjIni情報.端末名称)
                End Select
            End If

            If String.IsNullOrEmpty(strValueSub) Then
                ' For a DELETE with bolDeleteAfter, columns that are neither keys nor stamps
                ' become NULL instead of base columns.
                If intAction = HistoryAction.DELETE And bolDeleteAfter Then
                    strValueSub = "NULL"
                Else
                    strValueSub = gobjDBRelate.GetSqlFieldName(strField)
                End If
            End If
            If intHistoryField > 0 Then
                strValue &= ","
            End If
            strValue &= strValueSub
        Next

        Dim strSqlInsert As String = "INSERT INTO " &
                                     historyTableSql
        ' That case inserts a single VALUES row with an explicit column list. Every other case
        ' copies from the base table.
        If intAction = HistoryAction.DELETE And bolDeleteAfter Then
            strSqlInsert &= " ("
            For intField As Integer = 0 To mHistoryField(CInt(intTable)).Count - 1
                If intField > 0 Then
                    strSqlInsert &= ","
                End If
                strSqlInsert &= gobjDBRelate.GetSqlFieldName(mHistoryField(CInt(intTable))(intField))
            Next
            strSqlInsert &= ") VALUES (" & strValue & ");"
        Else
            strSqlInsert &= " SELECT " &
                            strValue &
                            " FROM " &
                            infoTableSql &
                            " WHERE " & where & ";"
        End If

        Return strSqlInsert
    End Function
    ''' <summary>
    ''' Selects every history column, filtered by strSqlWhere when it is not empty. Rows are ordered
    ''' by the table's template keys ascending and then 履歴番号 descending, so each key's newest entry
    ''' comes first. Example: 給付情報 orders by 種別コード, 国籍区分, 世帯コード, then 履歴番号 DESC.
    ''' </summary>
    Private Function getSqlHistorySelect(ByRef intTable As HistoryTable,
                                         ByRef strSqlWhere As String) As String
        Dim strSql As String = getSqlTableName(TABLE_DB_HISTORY(CInt(intTable)), TABLE_NAME_HISTORY(CInt(intTable)))
        Dim listField As FieldInfo() = Nothing

        Select Case intTable
            Case HistoryTable.給付情報
                listField = getKeyFieldInfoProvision()
            Case HistoryTable.個人情報
                listField = getKeyFieldInfoPerson()
            Case HistoryTable.振込情報
                listField = getKeyFieldInfoPayInfo(True)
            Case HistoryTable.返金口座情報
                listField = getKeyFieldInfoPayInfo(False)
            Case HistoryTable.メモ情報
                listField = getKeyFieldInfoMemo()
        End Select

        Dim strOrderSql As String = String.Empty
        If listField IsNot Nothing Then
            For intKeyIndex As Integer = 0 To listField.Length - 1
                If intKeyIndex > 0 Then
                    strOrderSql &= ","
                End If
                strOrderSql &= listField(intKeyIndex).SqlFieldName & " ASC"
            Next
            strOrderSql &= ","
        End If
        strOrderSql &= gobjDBRelate.GetSqlFieldName("履歴番号") & " DESC"

        Dim strSqlInfo As String = "SELECT * FROM " & strSql
        If Not String.IsNullOrEmpty(strSqlWhere) Then
            strSqlInfo &= " WHERE " & strSqlWhere
        End If
        strSqlInfo &= " ORDER BY " & strOrderSql & ";"
        Return strSqlInfo
    End Function
    ''' <summary>
    ''' Turns key sets into a WHERE clause: the valid fields of one set are ANDed, each set is
    ''' parenthesized, and the sets are ORed. Sets with no valid field are skipped, and with none
    ''' left the select has no filter. Example: {種別コード=NONE, 世帯コード=12} gives (世帯コード=12).
    ''' </summary>
    Private Function getSqlHistorySelect(ByRef intTable As HistoryTable,
                                         ByRef recKeys As List(Of FieldInfo())) As String
        Dim strWhere As New StringBuilder
        Dim strWork As New StringBuilder
        For intRec As Integer = 0 To recKeys.Count - 1
            Dim recKey As FieldInfo() = recKeys(intRec)

            ' Resets the buffer for each key set.
            strWork.Length = 0
            For intField As Integer = 0 To recKey.Length - 1
                If recKey(intField).ValueValid Then
                    If strWork.Length > 0 Then
                        strWork.Append(" AND ")
                    End If
                    strWork.AppendFormat("{0}={1}",
                                         recKey(intField).SqlFieldName,
                                         recKey(intField).SqlFieldValue)
                End If
            Next
            If strWork.Length > 0 Then
                If strWhere.Length > 0 Then
                    strWhere.Append(" OR ")
                End If
                strWhere.AppendFormat("({0})", strWork)
            End If
        Next

        Return getSqlHistorySelect(intTable, strWhere.ToString)
    End Function
    ''' <summary>
    ''' Qualifies a table name for its database through gobjDBRelate. A kind outside the enum yields
    ''' an empty string.
    ''' </summary>
    Private Function getSqlTableName(ByRef intDBKind As DatabaseKind,
                                     ByRef strTableName As String) As String
        Select Case intDBKind
            Case DatabaseKind.受付DB
                Return gobjDBRelate.TableAccept(strTableName)
            Case DatabaseKind.受給者DB
                Return gobjDBRelate.TableRecipient(strTableName)
            Case DatabaseKind.メモ情報DB
                Return gobjDBRelate.TableMemo(strTableName)
        End Select
        Return ""
    End Function
End Class
