' The program's database path: CDB (src/CDB.vb) through the ADODB stand-in on PostgreSQL, and the
' seeded code rows that Cデータベース関連定義 (src/Cデータベース関連定義.vb) and Cログイン処理 (src/Cログイン処理.vb)
' read at the start.
Public Class DatabaseTests

    Private Shared Function MemoCount(ByVal strWhere As String) As Integer
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT COUNT(*)AS[件数] FROM " & gobjDBRelate.TableMemo("メモ情報") & " WHERE " & strWhere & ";", rs, 30), gobjDB.エラー内容)
        Dim intCount As Integer = CInt(rs.Fields("件数").Value)
        rs.Close()
        Return intCount
    End Function

    <Fact>
    Public Sub A_row_written_in_a_transaction_is_read_back_and_gone_after_rollback()
        TestProgram.Start()
        Const WHERE_TEST As String = "[種別コード]=0 AND [世帯コード]=999300001"
        Assert.True(gobjDB.DbBeginTrans(), gobjDB.エラー内容)
        Assert.True(gobjDB.DbExecute("INSERT INTO " & gobjDBRelate.TableMemo("メモ情報") & "([種別コード],[国籍区分],[世帯コード],[メモ]) VALUES (0,0,999300001,N'テスト');"), gobjDB.エラー内容)
        Assert.Equal(1, MemoCount(WHERE_TEST))
        Assert.True(gobjDB.DbRollbackTrans(), gobjDB.エラー内容)
        Assert.Equal(0, MemoCount(WHERE_TEST))
        ' A statement the database refuses comes back as False with its message.
        Assert.False(gobjDB.DbExecute("UPDATE " & gobjDBRelate.TableMemo("メモ情報") & " SET [無い列]=1;"))
        Assert.NotEmpty(gobjDB.エラー内容)
    End Sub

    <Fact>
    Public Sub The_seeded_places_base_date_and_municipality_are_read()
        TestProgram.Start()
        Dim codes As New List(Of String)
        For Each item As ComboItemAttribute In New Cログイン処理().ListAcceptPlace
            codes.Add(item.Code)
        Next
        Assert.Equal({"1", "2"}, codes.ToArray())
        Assert.Equal(New Date(2026, 1, 1), gobjDBRelate.GetDateDatum())
        Assert.Equal("見本市", gobjDBRelate.GetGovernmentName())
    End Sub

End Class
