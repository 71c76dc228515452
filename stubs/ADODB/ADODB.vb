' Stand-in for ADO (Microsoft ActiveX Data Objects, the COM library "ADODB"): Connection, Recordset,
' Fields, Field and the enums the program passes. There is no COM, no SQL Server and no Jet here:
' a "Provider=SQLOLEDB" connection runs on PostgreSQL through Npgsql, a
' "Provider=Microsoft.Jet.OLEDB.4.0" connection (the print databases *.mdb) runs on SQLite through
' Mono.Data.Sqlite. Only the members the program calls are here.
Imports System.Data.Common
Imports Mono.Data.Sqlite
Imports Npgsql

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
    End Enum

    Public Enum ExecuteOptionEnum
        adAsyncFetch = 32
        adExecuteNoRecords = 128
    End Enum

    Public Enum CommandTypeEnum
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adCurrency = 6
        adDate = 7
        adBigInt = 20
        adNumeric = 131
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        ' The one PostgreSQL database; PGDATABASE names another (a test database).
        Private Shared ReadOnly PostgresDatabase As String = If(Environment.GetEnvironmentVariable("PGDATABASE"), "eturankanri")

        Private mConnection As DbConnection
        Private mTransaction As DbTransaction
        Private mIsPostgres As Boolean
        Private ReadOnly mSpellings As New Dictionary(Of String, String)(StringComparer.Ordinal)

        Public Property ConnectionString As String = ""
        Public Property CommandTimeout As Integer = 30

        Public Sub Open(Optional ByVal ConnectionString As String = "")
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            If mConnection IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Dim parts As New DbConnectionStringBuilder()
            parts.ConnectionString = Me.ConnectionString
            Dim provider As String = Part(parts, "Provider")

            If provider.StartsWith("SQLOLEDB", StringComparison.OrdinalIgnoreCase) Then
                ' Server is "host" or "host,port"; the Database is a schema of the one PostgreSQL database.
                Dim server() As String = Part(parts, "Server").Split(","c)
                Dim target As New NpgsqlConnectionStringBuilder()
                target.Host = server(0).Trim()
                If server.Length > 1 Then target.Port = CInt(server(1).Trim())
                target.Database = PostgresDatabase
                target.Username = Part(parts, "User ID")
                target.Password = Part(parts, "Password")
                target.IncludeErrorDetail = True
                ' SQLOLEDB does not encrypt unless asked to (Use Encryption for Data), and Mono's TLS stalls.
                target.SslMode = SslMode.Disable
                Dim schema As String = Part(parts, "Database")
                If schema <> "" Then target.SearchPath = schema.ToLowerInvariant() & ", public"
                mConnection = New NpgsqlConnection(target.ConnectionString)
                mIsPostgres = True

            ElseIf provider.StartsWith("Microsoft.Jet.OLEDB", StringComparison.OrdinalIgnoreCase) Then
                ' The .mdb file is an SQLite file; Jet opens only a file that is there.
                Dim file As String = Part(parts, "Data Source")
                If IO.Path.DirectorySeparatorChar <> "\"c Then file = file.Replace("\"c, IO.Path.DirectorySeparatorChar)
                If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
                Dim target As New SqliteConnectionStringBuilder()
                target.DataSource = file
                mConnection = New SqliteConnection(target.ConnectionString)
                mIsPostgres = False

            Else
                Throw New ArgumentException("Provider cannot be found. It may not be properly installed. (" & provider & ")")
            End If

            Try
                mConnection.Open()
                If mIsPostgres Then ReadSpellings()
            Catch
                mConnection.Dispose()
                mConnection = Nothing
                Throw
            End Try
        End Sub

        Private Sub ReadSpellings()
            mSpellings.Clear()
            Using command As DbCommand = mConnection.CreateCommand()
                command.CommandText = "SELECT name, spelling FROM public.tsql_column_spelling"
                Using reader As DbDataReader = command.ExecuteReader()
                    While reader.Read()
                        mSpellings(reader.GetString(0)) = reader.GetString(1)
                    End While
                End Using
            End Using
        End Sub

        Private Shared Function Part(ByVal parts As DbConnectionStringBuilder, ByVal key As String) As String
            Dim value As Object = Nothing
            If parts.TryGetValue(key, value) Then Return CStr(value)
            Return ""
        End Function

        Public Sub Close()
            Dim connection As DbConnection = OpenConnection()
            If mTransaction IsNot Nothing Then
                mTransaction.Dispose()
                mTransaction = Nothing
            End If
            connection.Dispose()
            mConnection = Nothing
        End Sub

        Private Function OpenConnection() As DbConnection
            If mConnection Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Return mConnection
        End Function

        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            ' Only adExecuteNoRecords is looked at. adAsyncFetch and any other option is ignored,
            ' and every row is read before Execute returns, where ADO fetches asynchronously when
            ' asked.
            If Options <> -1 AndAlso (Options And ExecuteOptionEnum.adExecuteNoRecords) <> 0 Then
                RecordsAffected = Run(CommandText, Nothing, CommandTimeout, Function(command, names) command.ExecuteNonQuery())
                Return Nothing
            End If
            Dim records As New Recordset
            RecordsAffected = Run(CommandText, Nothing, CommandTimeout, AddressOf records.Load)
            Return records
        End Function

        ' Runs one command text, with the values of its ? markers when parameters are given. The
        ' action gets the command and the spelling of each result column's name. Inside a
        ' transaction a failed statement is undone alone and the transaction goes on, as in SQL
        ' Server.
        Friend Function Run(ByVal CommandText As String, ByVal parameters As List(Of Parameter), ByVal timeout As Integer,
                            ByVal action As Func(Of DbCommand, Func(Of String, String), Integer)) As Integer
            Dim connection As DbConnection = OpenConnection()
            Using command As DbCommand = connection.CreateCommand()
                Dim written As New Dictionary(Of String, String)(StringComparer.Ordinal)
                command.CommandText = If(mIsPostgres, TSql.Rewrite(CommandText, parameters IsNot Nothing, written), CommandText)
                command.CommandTimeout = timeout
                command.Transaction = mTransaction
                If parameters IsNot Nothing Then
                    For Each given As Parameter In parameters
                        command.Parameters.Add(given.ToDbParameter(command))
                    Next
                End If
                Dim names As Func(Of String, String) = Function(name) Spelling(name, written)
                Dim savepoint As NpgsqlTransaction = If(mIsPostgres, TryCast(mTransaction, NpgsqlTransaction), Nothing)
                If savepoint Is Nothing Then Return action(command, names)
                savepoint.Save("adodb_statement")
                Dim affected As Integer
                Try
                    affected = action(command, names)
                Catch
                    savepoint.Rollback("adodb_statement")
                    Throw
                End Try
                savepoint.Release("adodb_statement")
                Return affected
            End Using
        End Function

        ' A column's name as the program spells it: as the statement wrote it, else as the
        ' database's table tsql_column_spelling gives it, else as PostgreSQL reports it.
        Private Function Spelling(ByVal name As String, ByVal written As Dictionary(Of String, String)) As String
            Dim spelled As String = Nothing
            If written.TryGetValue(name, spelled) OrElse mSpellings.TryGetValue(name, spelled) Then Return spelled
            Return name
        End Function

        Public Function BeginTrans() As Integer
            Dim connection As DbConnection = OpenConnection()
            If mTransaction IsNot Nothing Then Throw New InvalidOperationException("Only one transaction can be active on this session.")
            mTransaction = connection.BeginTransaction()
            Return 1
        End Function

        Public Sub CommitTrans()
            EndTransaction(True)
        End Sub

        Public Sub RollbackTrans()
            EndTransaction(False)
        End Sub

        ' The transaction is over even when its commit fails (the database has rolled it back).
        Private Sub EndTransaction(ByVal commit As Boolean)
            OpenConnection()
            If mTransaction Is Nothing Then Throw New InvalidOperationException("No transaction is active.")
            Try
                If commit Then mTransaction.Commit() Else mTransaction.Rollback()
            Finally
                mTransaction.Dispose()
                mTransaction = Nothing
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' A statement with ? markers for its values; on PostgreSQL the markers become $1, $2, ...
    ''' </summary>
    Public Class Command
        Private ReadOnly mParameters As New Parameters

        Public Property ActiveConnection As Connection
        Public Property CommandText As String = ""
        Public Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' CommandType is stored but never read, so Execute always runs CommandText as text; ADO
        ''' instead treats the text as a stored procedure or table name when CommandType says so.
        ''' </summary>
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText

        Public ReadOnly Property Parameters As Parameters
            Get
                Return mParameters
            End Get
        End Property

        ''' <summary>
        ''' Name, Direction and Size are dropped and only type and value reach the statement, so no
        ''' output parameter ever returns a value; ADO keeps all five on the Parameter it creates.
        ''' </summary>
        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            Return New Parameter(Type, Value)
        End Function

        Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing) As Recordset
            If ActiveConnection Is Nothing Then Throw New InvalidOperationException("The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Dim records As New Recordset
            RecordsAffected = ActiveConnection.Run(CommandText, mParameters.Items, CommandTimeout, AddressOf records.Load)
            Return records
        End Function
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append(ByVal Object1 As Parameter)
            Items.Add(Object1)
        End Sub
    End Class

    Public Class Parameter
        Private ReadOnly mType As DataTypeEnum
        Private ReadOnly mValue As Object

        Friend Sub New(ByVal type As DataTypeEnum, ByVal value As Object)
            mType = type
            mValue = value
        End Sub

        ' Nothing is NULL; a date is a timestamp without time zone, money a numeric.
        Friend Function ToDbParameter(ByVal command As DbCommand) As DbParameter
            Dim result As DbParameter = command.CreateParameter()
            Select Case mType
                Case DataTypeEnum.adVarWChar
                    result.DbType = DbType.String
                Case DataTypeEnum.adInteger
                    result.DbType = DbType.Int32
                Case DataTypeEnum.adBigInt
                    result.DbType = DbType.Int64
                Case DataTypeEnum.adDate
                    result.DbType = DbType.DateTime2
                Case DataTypeEnum.adCurrency, DataTypeEnum.adNumeric
                    result.DbType = DbType.Decimal
            End Select
            result.Value = If(mValue, DBNull.Value)
            Return result
        End Function
    End Class

    ''' <summary>
    ''' Holds every row of the first result that has columns; the rows are read when it opens.
    ''' </summary>
    Public Class Recordset
        Private mSource As String
        Private mConnection As Connection
        Private mFields As Fields
        Private mRows As List(Of Object())
        Private mPosition As Integer

        ''' <summary>
        ''' Without a source and connection it runs again those of the last Open. Cursor, lock and
        ''' options make no difference: every row is read at once.
        ''' </summary>
        Public Sub Open(Optional ByVal Source As Object = Nothing, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            If mRows IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If Source IsNot Nothing Then mSource = CStr(Source)
            If ActiveConnection IsNot Nothing Then mConnection = TryCast(ActiveConnection, Connection)
            If mConnection Is Nothing Then Throw New ArgumentException("The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            ' A command that returns no rows leaves the recordset closed, as in ADO.
            mConnection.Run(mSource, Nothing, mConnection.CommandTimeout, AddressOf Load)
        End Sub

        Friend Function Load(ByVal command As DbCommand, ByVal spelling As Func(Of String, String)) As Integer
            Using reader As DbDataReader = command.ExecuteReader()
                ' Results without columns, such as the row count of a leading INSERT or UPDATE,
                ' are skipped to reach the first result with columns. ADO over SQLOLEDB without
                ' SET NOCOUNT returns a closed recordset for such a leading result instead.
                Do While reader.FieldCount = 0
                    If Not reader.NextResult() Then Return reader.RecordsAffected
                Loop
                Dim names(reader.FieldCount - 1) As String
                For i As Integer = 0 To names.Length - 1
                    names(i) = reader.GetName(i)
                Next
                Dim rows As New List(Of Object())
                While reader.Read()
                    Dim values(names.Length - 1) As Object
                    reader.GetValues(values)
                    rows.Add(values)
                End While
                ' The later results are run too, so that their errors are seen.
                While reader.NextResult()
                End While
                ' Later results have already been drained and dropped, and this Recordset has no
                ' NextRecordset, unlike ADO, which keeps them for NextRecordset.
                mFields = New Fields(Me, names, spelling)
                mRows = rows
                mPosition = 0
                Return reader.RecordsAffected
            End Using
        End Function

        Private Function Rows() As List(Of Object())
            If mRows Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Return mRows
        End Function

        Public ReadOnly Property EOF As Boolean
            Get
                Return mPosition >= Rows().Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Rows().Count = 0
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            mPosition += 1
        End Sub

        Public Sub MoveFirst()
            Rows()
            mPosition = 0
        End Sub

        Public Sub Close()
            Rows()
            mRows = Nothing
            mFields = Nothing
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(mRows Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Rows()
                Return mFields
            End Get
        End Property

        Friend Function CurrentValue(ByVal index As Integer) As Object
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.")
            Return mRows(mPosition)(index)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly mFields() As Field

        Friend Sub New(ByVal records As Recordset, ByVal names() As String, ByVal spelling As Func(Of String, String))
            ReDim mFields(names.Length - 1)
            For i As Integer = 0 To names.Length - 1
                mFields(i) = New Field(records, i, spelling(names(i)), names(i).Normalize(Text.NormalizationForm.FormKC))
            Next
        End Sub

        ''' <summary>By position (a number) or by name, in any case and width.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim name As String = CStr(Index).Normalize(Text.NormalizationForm.FormKC)
                    For Each candidate As Field In mFields
                        If String.Equals(candidate.Key, name, StringComparison.OrdinalIgnoreCase) Then Return candidate
                    Next
                ElseIf Index IsNot Nothing AndAlso IsNumeric(Index) AndAlso CInt(Index) >= 0 AndAlso CInt(Index) < mFields.Length Then
                    Return mFields(CInt(Index))
                End If
                ' An unknown name or ordinal throws IndexOutOfRangeException here, while ADO
                ' through COM interop raises a COMException with this message.
                Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal. (" & CStr(Index) & ")")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mFields.Length
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly mRecords As Recordset
        Private ReadOnly mIndex As Integer
        Private ReadOnly mName As String
        Friend ReadOnly Key As String   ' the name in NFKC form, for Fields(name)

        Friend Sub New(ByVal records As Recordset, ByVal index As Integer, ByVal name As String, ByVal key As String)
            mRecords = records
            mIndex = index
            mName = name
            Me.Key = key
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property

        ''' <summary>The value in the current row; NULL is DBNull.Value.</summary>
        Public ReadOnly Property Value As Object
            Get
                Return mRecords.CurrentValue(mIndex)
            End Get
        End Property
    End Class

End Namespace
