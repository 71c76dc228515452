' Runs SQL through the shared database object and loads the relationship codes whose 属性２ is '2'
' into the form's d続柄コード array. 続柄コード情報取得 builds the query and passes it to データ抽出, which delegates
' to gobjDB.RsSelect and copies the error text into mstrエラー内容 when it fails. The caller then
' appends each キー１ value in ascending order and closes the recordset.
Option Strict Off
Option Explicit On

Imports ADODB
Imports EturanKanri.mdlメイン
Imports EturanKanri.mdlFunctionsAndConsts
Imports EturanKanri.mdlReportFunctions
Imports EturanKanri.mdlDBFunctions

Imports GrapeCity.Win.Spreads

Imports System.Management

Partial Public Class frm申請書印刷
    Inherits frm受付系画面ベース

    ' ////////////////////////////////////////////////////////////
    ' フォーム内部で使用する定数・変数の宣言
    ' ////////////////////////////////////////////////////////////



#Region "データ抽出"

    ' ============================================================
    '   機能      : データの抽出
    '
    '   戻り値    : Boolean      True:正常終了、False:異常終了
    ' ============================================================
    Private Function データ抽出(ByVal strSql As String, ByRef objRecordSet As ADODB.Recordset, Optional ByVal intCommandTimeout As Integer = 30) As Boolean

        Dim objDB As CDB

        データ抽出 = False

        objDB = gobjDB

        データ抽出 = objDB.RsSelect(strSql, objRecordSet, intCommandTimeout)

        If データ抽出 = False Then
            mstrエラー内容 = objDB.エラー内容
        End If

        ' Clears only this local reference to the shared gobjDB object.
        objDB = Nothing

    End Function

#End Region

#Region " 続柄コード情報取得 "
    ' ============================================================
    '　　機能：続柄コード情報を取得する
    '  戻り値：True:正常 False:エラー
    ' ============================================================
    Private Function 続柄コード情報取得() As Boolean
        Dim rs As ADODB.Recordset = Nothing
        Dim データ件数 As Integer                           'セットされている件数
        Dim strSQL As String
        続柄コード情報取得 = False

        strSQL = ""
        strSQL = strSQL + "SELECT"
        strSQL = strSQL + " キー１"
        strSQL = strSQL + " FROM"
        strSQL = strSQL + " v項目名_続柄"
        strSQL = strSQL + " WHERE 属性２ = '2'"
        strSQL = strSQL + " ORDER BY キー１"
        続柄コード情報取得 = データ抽出(strSQL, rs)

        ' Emptying the array first (upper bound -1) leaves it empty when the query fails or
        ' returns no rows. It also makes UBound+1 start at index 0; after two rows UBound is 1, so
        ' the third row goes to index 2.
        ReDim d続柄コード(-1)

        If 続柄コード情報取得 Then
            While Not rs.EOF
                'レコードがある時
                データ件数 = UBound(d続柄コード) + 1
                ReDim Preserve d続柄コード(データ件数)
                d続柄コード(データ件数) = gobjDBRelate.GetDBString(rs.Fields("キー１").Value)
                rs.MoveNext()
            End While
        End If

        If rs IsNot Nothing Then
            ' Closes the recordset only if it is open.
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            rs = Nothing
        End If

    End Function
#End Region
End Class
