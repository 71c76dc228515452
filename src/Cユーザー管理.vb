' Loads user rows (ID, password, category) from the user view into an array kept on the instance,
' and exposes how many were found and indexed access to each. ユーザー検索 hands off to ユーザー検索実行, which
' builds the query, empties the array, fills the shared mobjRecordSet through データ抽出 and appends
' each row with ユーザー抽出データ保存. Permission checks are read from each row's category code through the
' structure's properties.
Imports ADODB

Partial Public Class Cユーザー管理
	Inherits C管理ベース
	''' <summary>
	''' One user row; each Is property derives a permission from the category code, where the named
	''' codes run from "1" to "5".
	''' </summary>
	Friend Structure stユーザー
        Public ユーザーID As String
		Public パスワード As String
		Public ユーザー区分 As String

		Private Const ユーザー区分_管理者 As String = "1"
		Private Const ユーザー区分_職員 As String = "2"
		Private Const ユーザー区分_従事者管理 As String = "3"
		Private Const ユーザー区分_従事者スタッフ As String = "4"
		Private Const ユーザー区分_窓口 As String = "5"

		Public ReadOnly Property IsＤＢ更新可() As Boolean
			Get
				Return (ユーザー区分 <> ユーザー区分_窓口)
			End Get
		End Property
		Public ReadOnly Property Is管理情報更新可() As Boolean
			Get
				Return (ユーザー区分 = ユーザー区分_管理者)
			End Get
		End Property
		Public ReadOnly Property Is一部管理情報更新可() As Boolean
			Get
				' Compares numerically, so codes 1 to 3 pass: "3" gives True and "4" gives False;
				' CInt needs numeric text.
				Return (CInt(ユーザー区分) < 4)
			End Get
		End Property
		Public ReadOnly Property Is帳票出力可() As Boolean
			Get
				Return (CInt(ユーザー区分) < 4)
			End Get
		End Property
		Public ReadOnly Property Is通知書出力可() As Boolean
			Get
				' Below 5, so among the named codes only the 窓口 code "5" is refused.
				Return (CInt(ユーザー区分) < 5)
			End Get
		End Property
		Public ReadOnly Property Is情報参照制限あり() As Boolean
			Get
				Return (ユーザー区分 = ユーザー区分_窓口)
			End Get
		End Property
	End Structure
	''' <summary>
	''' Starts as an empty array so UBound returns -1 and the count is 0 before any search.
	''' </summary>
	Private mobjユーザー() As stユーザー = {}
	Friend Function ユーザー検索(ByVal strユーザーID As String, ByVal strパスワード As String) As Boolean
		Return ユーザー検索実行(strユーザーID, strパスワード)
	End Function
	Private Function ユーザー検索実行(ByVal strユーザーID As String, ByVal strパスワード As String) As Boolean
		Dim blnRet As Boolean = False

		Dim strSQL As String = ""
		strSQL &= "SELECT"
		strSQL &= " キー１ as ユーザーID"
		strSQL &= ",翻訳１ as パスワード"
		strSQL &= ",属性１ as ユーザー区分"
		strSQL &= " FROM"
		strSQL &= " v項目名_ユーザー"
		' With an empty ID the WHERE clause is left out, so every user is returned whatever the
		' password.
		If strユーザーID <> "" Then
			strSQL &= " WHERE "
			strSQL &= "     キー１ = " & SqlString(strユーザーID)
			strSQL &= " AND 翻訳１ = " & SqlString(strパスワード)
		End If
		strSQL &= " ORDER BY ユーザーID"

		' Emptied before the query, so rows from an earlier search never remain; if extraction
		' fails the array stays empty and False is returned.
		ReDim mobjユーザー(-1)
		blnRet = データ抽出(strSQL, mobjRecordSet, 30)
		If blnRet Then
			With mobjRecordSet
				Do Until .EOF
					ユーザー抽出データ保存(mobjRecordSet, mobjユーザー)
					.MoveNext()
				Loop
			End With
		End If

		Return blnRet
	End Function
	Private Sub ユーザー抽出データ保存(ByRef objRS As Recordset, ByRef objユーザー() As stユーザー)
		Dim cnt As Integer
		' Grows the array by one slot: with 2 entries UBound is 1, so cnt is 2 and the new row
		' lands at index 2.
		cnt = UBound(objユーザー) + 1
		ReDim Preserve objユーザー(cnt)

		With objRS
			Dim i As Integer = cnt

			objユーザー(i).ユーザーID = CDB.NullToSpace(.Fields("ユーザーID").Value).ToString
			objユーザー(i).パスワード = CDB.NullToSpace(.Fields("パスワード").Value).ToString
			objユーザー(i).ユーザー区分 = CDB.NullToSpace(.Fields("ユーザー区分").Value).ToString
		End With
	End Sub
	Public ReadOnly Property ユーザー件数() As Integer
		Get
			Return UBound(mobjユーザー) + 1
		End Get
	End Property
	''' <summary>
	''' Default property, so the object can be indexed directly; the index must be from 0 to ユーザー件数
	''' - 1.
	''' </summary>
	Default Friend ReadOnly Property ユーザー(ByVal intIndex As Integer) As stユーザー
		Get
			Return mobjユーザー(intIndex)
		End Get
	End Property
End Class
