' Loads, caches and saves rows of the 項目名 code table, where each row pairs a category code and two
' keys with two translations and seven attributes. 項目名検索 and 項目種別名検索 both run through 項目名検索実行,
' which builds a SELECT, empties the mobj項目名 array and refills it one row at a time through
' 項目名抽出データ保存. Callers then read that cache through 項目名件数, the default 項目名 indexer and 項目名抽出データ検索.
' 項目名登録 and 項目名更新 write arrays that callers build, inside a gobjDB transaction that commits only
' when every statement succeeds. 対象ＤＢ名 is joined directly onto the table name in the SELECT only,
' so a caller who sets it must include any separator.
Imports System.Data.SqlClient
Public Class C項目名管理
	Inherits C管理ベース
	'---------------------------------------------------------------------------
	'   クラス属性
	'---------------------------------------------------------------------------
	Friend 対象ＤＢ名 As String
	''' <summary>
	''' One table row. The load in this class never fills ヘッダーID, so that field stays Nothing on
	''' rows read here.
	''' </summary>
	Friend Structure st項目名
		Dim ヘッダーID As String
		Dim 項目種別 As String
		Dim キー１ As String
		Dim キー２ As String
		Dim 翻訳１ As String
		Dim 翻訳２ As String
		Dim 属性１ As String
		Dim 属性２ As String
		Dim 属性３ As String
		Dim 属性４ As String
		Dim 属性５ As String
		Dim 属性６ As String
		Dim 属性７ As String
	End Structure
	''' <summary>
	''' Cache of the last search result. It is always an array and never Nothing, because the
	''' constructor and every search reset it, so UBound and GetUpperBound can be called on it at
	''' any time.
	''' </summary>
	Private mobj項目名() As st項目名

	'   項目種別定数
	Friend Const 項目種別_選挙人属性 As String = "03"
	Friend Const 項目種別_異動事由 As String = "10"
	Friend Const 項目種別_異動事由_転出 As String = "10t"
	Friend Const 項目種別_異動事由_選管１ As String = "10s1"
	Friend Const 項目種別_異動事由_選管２ As String = "10s2"
	Friend Const 項目種別_異動事由_住基 As String = "10j"
	Friend Const 項目種別_投票区 As String = "21"
	Friend Const 項目種別_閲覧方法 As String = "31"
	Friend Const 項目種別_閲覧目的 As String = "32"
	Friend Const 項目種別_項目種別名 As String = "00"
	Friend Const 項目種別_性別 As String = "01"
	Friend Const 項目種別_続柄 As String = "02"
	Friend Const 項目種別_住定事由 As String = "11"
	Friend Const 項目種別_消除事由 As String = "12"
	Friend Const 項目種別_町丁目 As String = "22"
	Friend Const 項目種別_在留資格 As String = "31"
	Friend Const 項目種別_給付状態 As String = "32"
	Friend Const 項目種別_返戻理由 As String = "33"
	Friend Const 項目種別_処理結果 As String = "34"
	Friend Const 項目種別_不備理由 As String = "35"
	Friend Const 項目種別_支給方法 As String = "36"
	Friend Const 項目種別_金融機関区分 As String = "37"
	Friend Const 項目種別_口座種類 As String = "38"
	Friend Const 項目種別_定額給付額区分 As String = "39"
	Friend Const 項目種別_詳細設定 As String = "41"
	Friend Const 項目種別_自治体 As String = "43"
	Friend Const 項目種別_受付場所 As String = "44"
	Friend Const 項目種別_定額給付リスト区分 As String = "45"
	Friend Const 項目種別_子育て給付金区分 As String = "46"
	Friend Const 項目種別_ホスト取込設定_住基用 As String = "X1"
	Friend Const 項目種別_ホスト取込設定_住基異動用 As String = "X2"
	Friend Const 項目種別_ホスト取込設定_外国人用 As String = "X3"
	Friend Const 項目種別_ホスト取込設定_外国人異動用 As String = "X4"
	Friend Const 項目種別_ホスト取込設定_子育て支援用 As String = "X5"
	Friend Const 項目種別_ホスト取込設定_成年被後見人用 As String = "X6"
	Friend Const 項目種別_ホスト取込設定_ＤＶ用 As String = "X7"
	Friend Const 項目種別_ホスト取込設定_子育て支援外国人用 As String = "X8"
	Friend Const 項目種別_ホスト取込設定_成年被後見人外国人用 As String = "X9"
	Friend Const 項目種別_ホスト取込設定_ＤＶ外国人用 As String = "XA"
	Friend Const 項目種別_ホスト取込設定_振込み口座_定額_住基用 As String = "XB"
	Friend Const 項目種別_ホスト取込設定_振込み口座_定額_外国人用 As String = "XC"
	Friend Const 項目種別_ホスト取込設定_振込み口座_子育て_住基用 As String = "XD"
	Friend Const 項目種別_ホスト取込設定_振込み口座_子育て_外国人用 As String = "XE"
	Friend Const 項目種別_ホスト取込項目_住基用 As String = "Y1"
	Friend Const 項目種別_ホスト取込項目_住基異動用 As String = "Y2"
	Friend Const 項目種別_ホスト取込項目_外国人用 As String = "Y3"
	Friend Const 項目種別_ホスト取込項目_外国人異動用 As String = "Y4"
	Friend Const 項目種別_ホスト取込項目_子育て支援用 As String = "Y5"
	Friend Const 項目種別_ホスト取込項目_成年被後見人用 As String = "Y6"
	Friend Const 項目種別_ホスト取込項目_ＤＶ用 As String = "Y7"
	Friend Const 項目種別_ホスト取込項目_子育て支援外国人用 As String = "Y8"
	Friend Const 項目種別_ホスト取込項目_成年被後見人外国人用 As String = "Y9"
	Friend Const 項目種別_ホスト取込項目_ＤＶ外国人用 As String = "YA"
	Friend Const 項目種別_ホスト取込項目_振込み口座_定額_住基用 As String = "YB"
	Friend Const 項目種別_ホスト取込項目_振込み口座_定額_外国人用 As String = "YC"
	Friend Const 項目種別_ホスト取込項目_振込み口座_子育て_住基用 As String = "YD"
	Friend Const 項目種別_ホスト取込項目_振込み口座_子育て_外国人用 As String = "YE"
	Friend Const 項目種別_日付形式 As String = "Z4"
	Friend Const 項目種別_和暦元号 As String = "Z9"

	'---------------------------------------------------------------------------
	'   項目名検索処理
	'---------------------------------------------------------------------------
	Friend Function 項目名検索(ByVal str項目種別 As String, Optional ByVal str項目種別詳細 As String = "") As Boolean
		' Filters by category only: both key arguments are left empty, so 項目名検索実行 adds no key
		' condition and caches every row of that category.
		Return 項目名検索実行(str項目種別, , , str項目種別詳細)
	End Function

	'---------------------------------------------------------------------------
	'   項目種別名検索処理
	'---------------------------------------------------------------------------
	Friend Function 項目種別名検索() As Boolean
		' Reads the list of category names, which is category "00" filtered on キー２ = "1" (the
		' third positional argument), with no filter on キー１.
		Return 項目名検索実行(項目種別_項目種別名, , "1")
	End Function

	'---------------------------------------------------------------------------
	'   項目名検索実行処理
	'---------------------------------------------------------------------------
	Private Function 項目名検索実行(ByVal str項目種別 As String, Optional ByVal strキー１ As String = "", Optional ByVal strキー２ As String = "", Optional ByVal str項目種別詳細 As String = "") As Boolean
		Dim blnRtn As Boolean = False
		Dim strSelect As String = ""
		Dim strFROM As String = ""

		'   抽出項目
		strSelect = strSelect & "SELECT"
		strSelect = strSelect & " a.項目種別コード"
		strSelect = strSelect & ",a.キー１"
		strSelect = strSelect & ",a.キー２"
		strSelect = strSelect & ",a.翻訳１"
		strSelect = strSelect & ",a.翻訳２"
		strSelect = strSelect & ",a.属性１"
		strSelect = strSelect & ",a.属性２"
		strSelect = strSelect & ",a.属性３"
		strSelect = strSelect & ",a.属性４"
		strSelect = strSelect & ",a.属性５"
		strSelect = strSelect & ",a.属性６"
		strSelect = strSelect & ",a.属性７"
		'   抽出元
		strSelect = strSelect & " FROM"
		strSelect = strSelect & " " & 対象ＤＢ名 & "項目名 AS a"

		strSelect = strSelect & " WHERE"
		strSelect = strSelect & " a.項目種別コード = " & SqlString(str項目種別)

		' An empty key means no filter on that column, so this method cannot search for rows whose
		' key is literally empty.
		If strキー１.Length <> 0 Then
			strSelect = strSelect & " AND a.キー１ = " & SqlString(strキー１)
		End If
		If strキー２.Length <> 0 Then
			strSelect = strSelect & " AND a.キー２ = " & SqlString(strキー２)
		End If

		' Left-pads each key to ten characters so numeric codes sort by value. For example, "2"
		' becomes "0000000002" and sorts before "10" ("0000000010"), where plain text order would
		' put "10" first. For keys longer than ten characters, only the last ten count in the
		' ordering.
		strSelect = strSelect & " ORDER BY RIGHT('0000000000'+[キー１],10),RIGHT('0000000000'+[キー２],10)"
		' Empties the cache before the query runs, so after a failed query 項目名件数 reports 0 instead
		' of the previous result.
		mobj項目名 = {}
		' The loop below reads the inherited mobjRecordSet field, which is passed in here.
		blnRtn = データ抽出(strSelect, mobjRecordSet, 30)

		If blnRtn = True Then
			With mobjRecordSet
				' Rows are appended in query order, so cache indexes follow the padded-key
				' ordering above.
				Do Until .EOF = True
					'   抽出データ保存
					Call 項目名抽出データ保存(mobjRecordSet, mobj項目名)
					.MoveNext()
				Loop
				.Close()
			End With
		End If
		' The recordset field is released after every search, whether or not the search succeeded,
		' so the cache array is the only result that outlives the call.
		mobjRecordSet = Nothing

		Return blnRtn
	End Function

	'---------------------------------------------------------------------------
	'   項目名抽出データ保存処理
	'---------------------------------------------------------------------------
	Private Sub 項目名抽出データ保存(ByRef objRS As ADODB.Recordset, ByRef obj項目名() As st項目名)
		Dim intMax As Integer

		' Grows the array by one and fills the new last slot. On an empty array UBound is -1, so
		' the first row lands at index 0.
		intMax = UBound(obj項目名) + 1
		ReDim Preserve obj項目名(intMax)

		With obj項目名(intMax)
			' ToString is applied to every field, so no field loaded here is left Nothing. This
			' matters to 項目名データ更新, which writes every field that is not Nothing.
			.項目種別 = CDB.NullToSpace(objRS.Fields("項目種別コード").Value).ToString
			.キー１ = CDB.NullToSpace(objRS.Fields("キー１").Value).ToString
			.キー２ = CDB.NullToSpace(objRS.Fields("キー２").Value).ToString
			.翻訳１ = CDB.NullToSpace(objRS.Fields("翻訳１").Value).ToString
			.翻訳２ = CDB.NullToSpace(objRS.Fields("翻訳２").Value).ToString
			.属性１ = CDB.NullToSpace(objRS.Fields("属性１").Value).ToString
			.属性２ = CDB.NullToSpace(objRS.Fields("属性２").Value).ToString
			.属性３ = CDB.NullToSpace(objRS.Fields("属性３").Value).ToString
			.属性４ = CDB.NullToSpace(objRS.Fields("属性４").Value).ToString
			.属性５ = CDB.NullToSpace(objRS.Fields("属性５").Value).ToString
			.属性６ = CDB.NullToSpace(objRS.Fields("属性６").Value).ToString
			.属性７ = CDB.NullToSpace(objRS.Fields("属性７").Value).ToString
		End With
	End Sub

	'---------------------------------------------------------------------------
	'   項目名抽出データ検索処理
	'---------------------------------------------------------------------------
	Friend Function 項目名抽出データ検索(ByVal str項目コード As String) As Integer
		' Linear scan that compares キー１ only. It returns the index of the first match, or -1 when
		' nothing matches or the cache is empty (GetUpperBound(0) is then -1, so the loop body
		' never runs). When several rows share a キー１ and differ only in キー２, only the first of
		' them can be found.
		Dim intIdx As Integer = -1
		Dim intCount As Integer

		For intCount = 0 To mobj項目名.GetUpperBound(0)
			If mobj項目名(intCount).キー１ = str項目コード Then
				intIdx = intCount
				Exit For
			End If
		Next

		Return intIdx
	End Function

	'---------------------------------------------------------------------------
	'   項目名プロパティー
	'---------------------------------------------------------------------------
	Friend ReadOnly Property 項目名件数() As Integer
		Get
			Dim intMax As Integer

			' An empty cache has an upper bound of -1, which gives a count of 0.
			intMax = UBound(mobj項目名) + 1

			Return intMax
		End Get
	End Property
	Default Friend ReadOnly Property 項目名(ByVal intIndex As Integer) As st項目名
		Get
			' Indexes straight into the cache, so any index outside 0 to 項目名件数 - 1 raises
			' IndexOutOfRangeException. The structure is returned as a copy, so changing the
			' result does not change the cache.
			Return mobj項目名(intIndex)
		End Get
	End Property

	'---------------------------------------------------------------------------
	'   項目名登録処理
	'---------------------------------------------------------------------------
	Friend Function 項目名登録(ByRef obj項目名() As st項目名) As Boolean
		'   戻り情報 初期化
		Dim blnRtn As Boolean = False
		Dim lngIdx As Integer

		'   トランザクション開始
		With gobjDB
			' An empty input returns False before any transaction starts, so nothing is deleted.
			If obj項目名.Length = 0 Then
				Return False
			End If
			' The delete and all the inserts share one transaction, so a failed insert also rolls
			' back the delete and the category keeps its old rows.
			.DbBeginTrans()

			'   抽出条件処理種別の項目名削除
			blnRtn = 項目名データ削除(obj項目名(0).項目種別)
			'   項目名情報登録
			If blnRtn = True Then
				For lngIdx = 0 To obj項目名.GetUpperBound(0)
					' Every row is inserted under the first element's category, so any different
					' 項目種別 on later elements is ignored.
					blnRtn = 項目名データ登録(obj項目名(0).項目種別, obj項目名(lngIdx))
					If blnRtn = False Then
						Exit For
					End If
				Next
			End If

			'   トランザクション終了
			If blnRtn = True Then
				.DbCommitTrans()
			Else
				.DbRollbackTrans()
			End If
		End With

		Return blnRtn
	End Function

	'---------------------------------------------------------------------------
	'   項目名データ更新
	'---------------------------------------------------------------------------
	Friend Function 項目名更新(ByRef obj項目名() As st項目名) As Boolean
		Dim blnRtn As Boolean = False
		Dim lngIdx As Integer

		'   トランザクション開始
		With gobjDB
			.DbBeginTrans()

			'   項目名データ更新
			For lngIdx = 0 To obj項目名.GetUpperBound(0)
				blnRtn = 項目名データ更新(obj項目名(0).項目種別, obj項目名(lngIdx))
				If blnRtn = False Then
					Exit For
				End If
			Next


			'   トランザクション終了
			If blnRtn = True Then
				.DbCommitTrans()
			Else
				.DbRollbackTrans()
			End If
		End With

		Return blnRtn
	End Function
	''' <summary>
	''' Builds an UPDATE that sets only the fields that are not Nothing, so a caller leaves a column
	''' untouched by leaving that field Nothing. An empty string is still written.
	''' </summary>
	Private Function 項目名データ更新(ByVal str項目種別 As String, ByRef obj項目名 As st項目名) As Boolean
		Dim strSQL As String = ""

		Dim strPara As String = ""
		strSQL = strSQL & "UPDATE 項目名"
		strSQL = strSQL & " SET "
		' SqlSpaceToNULL is called with False here but with True in the INSERT. That flag is the
		' only difference in how the two statements encode these values.
		If Not IsNothing(obj項目名.翻訳１) Then
			' IIf adds a comma only after the first assignment, so the SET list stays well formed
			' whichever fields are present.
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "翻訳１ =" & SqlSpaceToNULL(obj項目名.翻訳１, False) '20170224
		End If
		If Not IsNothing(obj項目名.翻訳２) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "翻訳２ = " & SqlSpaceToNULL(obj項目名.翻訳２, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性１) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性１ = " & SqlSpaceToNULL(obj項目名.属性１, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性２) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性２ = " & SqlSpaceToNULL(obj項目名.属性２, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性３) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性３ = " & SqlSpaceToNULL(obj項目名.属性３, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性４) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性４ = " & SqlSpaceToNULL(obj項目名.属性４, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性５) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性５ = " & SqlSpaceToNULL(obj項目名.属性５, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性６) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性６ = " & SqlSpaceToNULL(obj項目名.属性６, False) '20170224
		End If
		If Not IsNothing(obj項目名.属性７) Then
			strPara = strPara & IIf(strPara.Length = 0, "", ",").ToString
			strPara = strPara & "属性７ = " & SqlSpaceToNULL(obj項目名.属性７, False) '20170224
		End If

		strSQL = strSQL & strPara
		strSQL = strSQL & " WHERE"
		' The WHERE clause uses the category passed in, not obj項目名.項目種別; 項目名更新 passes the first
		' element's category for every row.
		strSQL = strSQL & "     項目種別コード = " & SqlString(str項目種別)
		strSQL = strSQL & " AND キー１ = " & SqlString(obj項目名.キー１)
		strSQL = strSQL & " AND キー２ = " & SqlString(obj項目名.キー２)

		Return SQL実行(strSQL, 30)
	End Function

	'---------------------------------------------------------------------------
	'   項目名データ登録
	'---------------------------------------------------------------------------
	Private Function 項目名データ登録(ByVal str項目種別 As String, ByRef obj項目名 As st項目名) As Boolean
		Dim strSQL As String = ""

		strSQL = strSQL & "INSERT INTO 項目名"
		strSQL = strSQL & " ("
		strSQL = strSQL & " 項目種別コード"
		strSQL = strSQL & ",キー１"
		strSQL = strSQL & ",キー２"
		strSQL = strSQL & ",翻訳１"
		strSQL = strSQL & ",翻訳２"
		strSQL = strSQL & ",属性１"
		strSQL = strSQL & ",属性２"
		strSQL = strSQL & ",属性３"
		strSQL = strSQL & ",属性４"
		strSQL = strSQL & ",属性５"
		strSQL = strSQL & ",属性６"
		strSQL = strSQL & ",属性７"
		strSQL = strSQL & ") VALUES ("
		' The category column comes from the parameter, not the structure, so 項目名登録 decides it for
		' every row.
		strSQL = strSQL & " " & SqlString(str項目種別)
		strSQL = strSQL & "," & SqlString(obj項目名.キー１)
		strSQL = strSQL & "," & SqlString(obj項目名.キー２)
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.翻訳１, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.翻訳２, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性１, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性２, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性３, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性４, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性５, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性６, True) '20170224
		strSQL = strSQL & "," & SqlSpaceToNULL(obj項目名.属性７, True) '20170224
		strSQL = strSQL & ")"

		Return SQL実行(strSQL, 30)
	End Function

	'---------------------------------------------------------------------------
	'   項目名データ削除
	'---------------------------------------------------------------------------
	Private Function 項目名データ削除(ByVal str項目種別 As String, Optional ByVal strキー１ As String = "") As Boolean
		Dim strSQL As String = ""

		strSQL = strSQL & "DELETE FROM 項目名"
		strSQL = strSQL & " WHERE"
		strSQL = strSQL & " 項目種別コード = " & SqlString(str項目種別)
		' Without キー１ this delete clears the whole category, and 項目名登録 depends on that form.
		If strキー１.Length <> 0 Then
			strSQL = strSQL & " AND キー１ = " & SqlString(strキー１)
		End If

		Return SQL実行(strSQL, 30)
	End Function

	'---------------------------------------------------------------------------
	'   コンストラクタ
	'---------------------------------------------------------------------------
	Public Sub New()
		'   クラス属性 初期化
		対象ＤＢ名 = ""
		' An upper bound of -1 gives an empty array that is not Nothing, so 項目名件数 and 項目名抽出データ検索
		' work before any search has run.
		ReDim mobj項目名(-1)
	End Sub
End Class
