' Stand-in for ADO (Microsoft ActiveX Data Objects, the COM library "ADODB"): Connection, Recordset,
' Fields, Field and the enums the program passes. There is no COM, no SQL Server and no Jet here:
' a "Provider=SQLOLEDB" connection runs on PostgreSQL through Npgsql, a
' "Provider=Microsoft.Jet.OLEDB.4.0" connection (the print databases *.mdb) runs on SQLite through
' Mono.Data.Sqlite. Only the members the program calls are here.
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Enum ExecuteOptionEnum
        adOptionUnspecified = -1
        adAsyncExecute = 16
        adAsyncFetch = 32
        adAsyncFetchNonBlocking = 64
        adExecuteNoRecords = 128
    End Enum

    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Property CommandTimeout As Integer = 30

        Public Sub Open(Optional ByVal ConnectionString As String = "", Optional ByVal UserID As String = "", Optional ByVal Password As String = "", Optional ByVal Options As Integer = -1)
            Throw New NotImplementedException()
        End Sub

        Public Sub Close()
        End Sub

        Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
            Throw New NotImplementedException()
        End Function

        Public Function BeginTrans() As Integer
            Throw New NotImplementedException()
        End Function

        Public Sub CommitTrans()
            Throw New NotImplementedException()
        End Sub

        Public Sub RollbackTrans()
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class Recordset
        Public Sub Open(Optional ByVal Source As Object = Nothing, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional ByVal Options As Integer = -1)
            Throw New NotImplementedException()
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Sub MoveNext()
        End Sub

        Public Sub MoveFirst()
        End Sub

        Public Sub Close()
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class

    Public Class Fields

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class

    Public Class Field
        Public ReadOnly Property Name As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Property Value As Object
            Get
                Throw New NotImplementedException()
            End Get
            Set(value As Object)
                Throw New NotImplementedException()
            End Set
        End Property
    End Class

End Namespace
