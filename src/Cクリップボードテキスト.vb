''' <summary>
''' クリップボードのテキストを扱う
''' </summary>
Public Class Cクリップボードテキスト
	''' <summary>
	''' Clipboard text split into lines on CRLF; a line break made of a lone LF stays inside one
	''' row.
	''' </summary>
	Private m行別データ() As String
	Private m項目別データ() As String
	''' <summary>
	''' Row index currently split into m項目別データ; -1 means none, which makes the first lookup always
	''' split.
	''' </summary>
	Private m分割済行 As Integer

	Public ReadOnly Property データ件数() As Integer
		Get
			Return m行別データ.Length
		End Get
	End Property
	Default Public ReadOnly Property 行別項目数(ByVal intRow As Integer) As Integer
		Get
			列分割(intRow)
			' There is no bounds check here, unlike 項目別データ, so intRow must be an existing row.
			Return m項目別データ.Length
		End Get
	End Property

#Region "コンストラクタ/初期化"

	''' <summary>
	''' クリップボードテキストを行別に取り出す
	''' </summary>
	Public Sub New()
		' Empty arrays make データ件数 0 when the clipboard holds no text.
		ReDim m行別データ(-1)
		ReDim m項目別データ(-1)
		m分割済行 = -1

		'' [クリップボードの取得]
		Dim strTemp As String = Clipboard.GetText
		If strTemp.Length > 0 Then
			'' [行別データに分割]
			m行別データ = Split(strTemp, vbCrLf)

			' For example, "a<TAB>b CRLF c CRLF" splits into "a<TAB>b", "c" and "", and the
			' trailing "" is dropped, leaving 2 rows.
			If m行別データ(m行別データ.Length - 1) = "" Then
				'' [最終行に改行しかない場合は、その行を破棄する]
				ReDim Preserve m行別データ(m行別データ.Length - 2)
			End If
		End If
	End Sub

#End Region

#Region "公開プロパティ"

	''' <summary>
	''' 対象行列の値を取得する
	''' </summary>
	''' <remarks>
	''' 0から始まる添え字を与える
	''' </remarks>
	Public ReadOnly Property 項目別データ(ByVal intRow As Integer, ByVal intCol As Integer) As String
		Get
			If m行別データ.GetUpperBound(0) < intRow Then Return Nothing

			'' [行が前回と異なる場合、行を列に分割する]
			列分割(intRow)

			'' [行列があるか確認する]
			If m項目別データ.GetUpperBound(0) < intCol Then Return Nothing

			'' [対象行列を返す]
			Return m項目別データ(intCol)
		End Get
	End Property

#End Region

#Region "内部関数"
	''' <summary>
	''' 配列の行を列データに分割する
	''' </summary>
	''' <remarks>すでに同じ行列が分割済みならば行わない</remarks>
	Private Sub 列分割(ByVal intRow As Integer)
		If intRow <> m分割済行 Then
			m項目別データ = Split(m行別データ(intRow), vbTab)
			m分割済行 = intRow
		End If
	End Sub

#End Region
End Class
