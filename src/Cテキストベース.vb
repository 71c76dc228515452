' Reads and writes record-oriented text files through a shared base class that holds the field
' widths, the record length, the encoding choice and the last error message. Three readers turn a
' file into one string array per record: fixed-width lines through TextFieldParser, fixed-width
' records with no line breaks through a BinaryReader, and quoted CSV through TextFieldParser. A
' writer appends CSV-escaped or raw lines to a file. Callers set 項目別文字数 and 一行文字数 where they are
' needed, call Open, call Read in a loop until blnEOF becomes True, and then call Close. The
' readers' Open and Read return False on failure and put the reason in エラー内容, as do the writer's
' output methods.
Imports Microsoft.VisualBasic.FileIO
Imports VB = Microsoft.VisualBasic

Public MustInherit Class Cテキストベース
	' 主　******************************************************************************
	' 　機能：テキストのベースクラス
	' 　備考：
	' 
	' *************************************************************************************
	'エラー内容
	Protected mstrエラー内容 As String
	''' <summary>
	''' Each failing call overwrites this message and a successful call does not clear it, so read
	''' it only right after a call has returned False.
	''' </summary>
	Friend ReadOnly Property エラー内容() As String
		Get
			Return mstrエラー内容
		End Get
	End Property
	'各項目の文字数
	Friend 項目別文字数 As Integer()
	'一行の文字数
	Friend 一行文字数 As Integer

	''' <summary>
	''' Maps the enum to a .NET Encoding. A value outside the four members falls through to Nothing.
	''' </summary>
	Friend Function GetEncoding(ByVal enmEncoding As EncodingEnum) As System.Text.Encoding
		' 主　******************************************************************************
		' 　機能：エンコード関数
		' 　備考：
		' 
		'*************************************************************************************
		Select Case enmEncoding
			Case EncodingEnum.ShiftJis
				Return System.Text.Encoding.GetEncoding("shift_jis")
			Case EncodingEnum.Unicode
				Return System.Text.Encoding.Unicode
			Case EncodingEnum.UnicodeBigEndian
				Return System.Text.Encoding.BigEndianUnicode
			Case EncodingEnum.UTF8
				Return System.Text.Encoding.UTF8
		End Select
		Return Nothing
	End Function


	Friend Enum EncodingEnum
		'エンコード列挙子
		ShiftJis = 0
		Unicode = 1
		UnicodeBigEndian = 2
		UTF8 = 3
	End Enum

	Friend MustOverride Function Open(ByVal strFileName As String, Optional ByVal enmEncoding As EncodingEnum = EncodingEnum.ShiftJis) As Boolean

	''' <summary>
	''' Contract for the readers: for each record, fill the array and return True. At end of data,
	''' set blnEOF to True and leave the array unchanged. blnEOF is only ever set to True and never
	''' cleared, so the caller must start it at False.
	''' </summary>
	Friend MustOverride Function Read(ByRef str項目別データ As String(), ByRef blnEOF As Boolean) As Boolean

	Friend MustOverride Sub Close()

End Class

''' <summary>
''' Open holds no file handle here. It only records the path and encoding, and each output call
''' opens, appends to and closes the file by itself.
''' </summary>
Public Class Cテキスト作成
	Inherits Cテキストベース

	Private mstrテキストファイル As String
	Private mEncoding As System.Text.Encoding
	Public Sub New()
		MyBase.New()
		mstrテキストファイル = ""
	End Sub
#Region "オーバーライド Function Open(ByVal strFileName As String, Optional ByVal enmEncoding As EncodingEnum = EncodingEnum.ShiftJis) As Boolean"
	Friend Overrides Function Open(ByVal strFileName As String, Optional ByVal enmEncoding As EncodingEnum = EncodingEnum.ShiftJis) As Boolean
		' 主　******************************************************************************
		' 　機能：ファイルを開く
		' 　備考：
		' 
		' *************************************************************************************
		mstrテキストファイル = strFileName
		mEncoding = GetEncoding(enmEncoding)
		Return True
	End Function
#End Region
	Friend Overrides Function Read(ByRef str項目別データ() As String, ByRef blnEOF As Boolean) As Boolean
		' 主　******************************************************************************
		' 　機能：１レコード読込み関数
		' 　備考：
		' 
		' *************************************************************************************

	End Function

#Region "オーバーライド Sub Close()"
	Friend Overrides Sub Close()
		' 主　******************************************************************************
		' 　機能：ファイルを閉じる
		' 　備考：
		' 
		' *************************************************************************************

	End Sub
#End Region

#Region "Function テキスト１行出力ＣＳＶ形式(ByRef str文字列配列() As String, Optional ByVal bln改行付加 As Boolean = True) As Boolean"
	''' <summary>
	''' Escapes each field, joins the fields with commas and writes them as one line. Example: {a,
	''' b,c, x"y} becomes a,"b,c","x""y". An empty array writes an empty line, because its upper
	''' bound is -1 and the loop never runs.
	''' </summary>
	Friend Function テキスト１行出力ＣＳＶ形式(ByRef str文字列配列 As String(), Optional ByVal bln改行付加 As Boolean = True) As Boolean
		' 主　******************************************************************************
		' 　機能：１行出力メソッド
		' 　備考：
		' 
		' *************************************************************************************
		'＠メソッド内の処理
		Dim bln戻り値 As Boolean = True
		Dim str出力 As String = ""

		For lngCnt As Integer = 0 To str文字列配列.GetUpperBound(0)
			str出力 &= 文字列置き換え(str文字列配列(lngCnt))
			If lngCnt < str文字列配列.GetUpperBound(0) Then
				'最終項目でない場合はカンマを入れる
				str出力 &= ","
			End If
		Next
		bln戻り値 = テキスト１行出力(str出力, bln改行付加)

		Return bln戻り値
	End Function

	''' <summary>
	''' Quotes are doubled first, so the check that follows also wraps fields whose only special
	''' character was a quote. Example: say "hi" becomes "say ""hi""" and plain text comes back
	''' unchanged.
	''' </summary>
	Private Function 文字列置き換え(ByVal str文字列 As String) As String
		Dim str戻り値 As String
		'"→""
		str戻り値 = str文字列.Replace(VB.Chr(34), VB.Chr(34) & VB.Chr(34))
		'文字列に,か"が含まれている場合は項目全体を"で囲む
		If str戻り値.IndexOf(VB.Chr(34)) >= 0 OrElse _
		   str戻り値.IndexOf(",") >= 0 _
		  Then
			str戻り値 = VB.Chr(34) & str戻り値 & VB.Chr(34)
		End If

		Return str戻り値
	End Function
#End Region

	Friend Function テキスト１行出力(ByVal str文字列 As String, Optional ByVal bln改行付加 As Boolean = True) As Boolean
		' 主　******************************************************************************
		' 　機能：１行出力メソッド
		' 　備考：
		' 
		' *************************************************************************************
		'＠メソッド内の処理
		Dim bln戻り値 As Boolean = True
		Try
			If bln改行付加 Then
				str文字列 &= Chr(13) & Chr(10)
			End If
			' AppendAllText creates the file if it is missing and keeps any existing content, so
			' output accumulates across calls and across runs that use the same path.
			System.IO.File.AppendAllText(mstrテキストファイル, str文字列, mEncoding)
		Catch ex As Exception
			bln戻り値 = False
			mstrエラー内容 = ex.Message
		End Try

		Return bln戻り値
	End Function
End Class

''' <summary>
''' Reads text in which each line is one record whose fields sit at fixed character widths.
''' </summary>
Public Class Cテキスト固定長改行あり
	Inherits Cテキストベース

	Private mobjReader As FileIO.TextFieldParser
	Friend Overrides Function Open(ByVal strFileName As String, Optional ByVal enmEncoding As EncodingEnum = EncodingEnum.ShiftJis) As Boolean
		' 主　******************************************************************************
		' 　機能：ファイルを開く
		' 　備考：
		' 
		' *************************************************************************************
		Dim bln戻り値 As Boolean = True
		Try
			mobjReader = New FileIO.TextFieldParser(strFileName, GetEncoding(enmEncoding))
			With mobjReader
				.TextFieldType = FieldType.FixedWidth
				' The widths come from 項目別文字数, so that array must be set before Open. Each line is
				' then cut into fields of those widths.
				.SetFieldWidths(項目別文字数)
			End With
		Catch ex As Exception
			bln戻り値 = False
			mstrエラー内容 = ex.Message
		End Try
		Return bln戻り値
	End Function

	Friend Overrides Function Read(ByRef str項目別データ() As String, ByRef blnEOF As Boolean) As Boolean
		' 主　******************************************************************************
		' 　機能：１レコード読込み関数
		' 　備考：
		' 
		' *************************************************************************************
		Dim bln戻り値 As Boolean = True
		Try
			With mobjReader
				If .EndOfData = False Then
					Try
						str項目別データ = .ReadFields
					Catch ex As FileIO.MalformedLineException
						bln戻り値 = False
						mstrエラー内容 = ex.Message()
						' ErrorLine adds the raw text of the line that could not be split, which
						' makes the message point to the bad record.
						mstrエラー内容 &= vbCrLf & .ErrorLine
					End Try
				Else
					blnEOF = True
				End If
			End With
		Catch ex As Exception
			bln戻り値 = False
			mstrエラー内容 = ex.Message
		End Try

		Return bln戻り値
	End Function

	''' <summary>
	''' Call this only after a successful Open, because the parser field is used without a Nothing
	''' check.
	''' </summary>
	Friend Overrides Sub Close()
		' 主　******************************************************************************
		' 　機能：ファイルを閉じる
		' 　備考：
		' 
		' *************************************************************************************
		With mobjReader
			.Close()
		End With

	End Sub
End Class

''' <summary>
''' Reads records that follow each other with no line separators. Each record is 一行文字数 characters
''' long and is split into fields by 項目別文字数, so both must be set before Read.
''' </summary>
Public Class Cテキスト固定長改行なし
	Inherits Cテキストベース

	Private mobjStream As System.IO.FileStream = Nothing
	Private mobjReader As System.IO.BinaryReader
	Friend Overrides Function Open(ByVal strFileName As String, Optional ByVal enmEncoding As EncodingEnum = EncodingEnum.ShiftJis) As Boolean
		' 主　******************************************************************************
		' 　機能：ファイルを開く
		' 　備考：
		' 
		' *************************************************************************************
		Dim bln戻り値 As Boolean = True
		Try
			' FileMode.Open requires the file to exist. If it does not, the exception is caught
			' and Open returns False.
			mobjStream = New System.IO.FileStream(strFileName, IO.FileMode.Open)
			mobjReader = New System.IO.BinaryReader(mobjStream, GetEncoding(enmEncoding))
		Catch ex As Exception
			bln戻り値 = False
			mstrエラー内容 = ex.Message
		End Try
		Return bln戻り値
	End Function

	Friend Overrides Function Read(ByRef str項目別データ() As String, ByRef blnEOF As Boolean) As Boolean
		' 主　******************************************************************************
		' 　機能：１レコード読込み関数
		' 　備考：
		' 
		' *************************************************************************************
		Dim bln戻り値 As Boolean = True
		Dim str読込み文字列 As String = ""
		With mobjReader
			Try
				' End of data is judged by comparing the byte position with the stream length,
				' because this reader has no line-based end flag.
				If .BaseStream.Position < .BaseStream.Length Then
					Dim strBOM As String
					' At the very start of the stream, a leading U+FEFF byte order mark character
					' is consumed, so it does not shift every field of the first record by one
					' character.
					If .BaseStream.Position = 0 AndAlso .PeekChar = 65279 Then
						strBOM = CStr(.ReadChar())
					End If

					'固定文字数のレコードを文字数分読み込む
					str読込み文字列 = New String(.ReadChars(一行文字数))
					'一行の文字数に満たない場合は短くなって返る
					Dim lngStart As Integer = 0
					' Example: widths {3,5} with 一行文字数 8 turn "ABCXY   " into "ABC" and "XY",
					' because each field is trimmed. Characters beyond the sum of the widths are
					' read and then dropped. If the last record is short, Substring throws
					' ArgumentOutOfRangeException, which the handler below reports together with
					' the text it did read.
					ReDim str項目別データ(項目別文字数.GetUpperBound(0))
					For lngCnt As Integer = 0 To 項目別文字数.GetUpperBound(0)
						str項目別データ(lngCnt) = str読込み文字列.Substring(lngStart, 項目別文字数(lngCnt)).Trim
						lngStart += 項目別文字数(lngCnt)
					Next
				Else
					blnEOF = True
				End If
			Catch ex As ArgumentOutOfRangeException
				bln戻り値 = False
				mstrエラー内容 = "指定された文字数分のデータが読み込めませんでした。" & vbCrLf
				mstrエラー内容 &= "読み込んだ文字数：" & str読込み文字列.Length.ToString & vbCrLf
				mstrエラー内容 &= "読み込んだ文字列：「" & str読込み文字列 & "」"
			Catch ex As Exception
				bln戻り値 = False
				mstrエラー内容 = ex.Message
			End Try
		End With
		Return bln戻り値
	End Function

	Friend Overrides Sub Close()
		' 主　******************************************************************************
		' 　機能：ファイルを閉じる
		' 　備考：
		' 
		' *************************************************************************************
		If mobjReader IsNot Nothing Then
			mobjReader.Close()
		End If
		If mobjStream IsNot Nothing Then
			mobjStream.Close()
		End If
	End Sub
End Class

''' <summary>
''' Reads comma-separated records in which fields may be enclosed in double quotes.
''' </summary>
Public Class CテキストＣＳＶ
	Inherits Cテキストベース

	Private mobjReader As FileIO.TextFieldParser
	Friend Overrides Function Open(ByVal strFileName As String, Optional ByVal enmEncoding As EncodingEnum = EncodingEnum.ShiftJis) As Boolean
		' 主　******************************************************************************
		' 　機能：ファイルを開く
		' 　備考：
		' 
		' *************************************************************************************
		Dim bln戻り値 As Boolean = True
		Try
			mobjReader = New FileIO.TextFieldParser(strFileName, GetEncoding(enmEncoding))
			With mobjReader
				.TextFieldType = FieldType.Delimited
				.SetDelimiters(",")
				' Quoted fields may contain commas and doubled quotes, which matches the escaping
				' done by Cテキスト作成's CSV output. TrimWhiteSpace strips leading and trailing spaces
				' from every field.
				.HasFieldsEnclosedInQuotes = True
				.TrimWhiteSpace = True
			End With
		Catch ex As Exception
			bln戻り値 = False
			mstrエラー内容 = ex.Message
		End Try
		Return bln戻り値
	End Function

	Friend Overrides Function Read(ByRef str項目別データ() As String, ByRef blnEOF As Boolean) As Boolean
		' 主　******************************************************************************
		' 　機能：１レコード読込み関数
		' 　備考：
		' 
		' *************************************************************************************
		Dim bln戻り値 As Boolean = True
		Try
			With mobjReader
				If .EndOfData = False Then
					Try
						str項目別データ = .ReadFields
					Catch ex As FileIO.MalformedLineException
						bln戻り値 = False
						mstrエラー内容 = ex.Message()
						mstrエラー内容 &= vbCrLf & .ErrorLine
					End Try
				Else
					blnEOF = True
				End If
			End With
		Catch ex As Exception
			bln戻り値 = False
			mstrエラー内容 = ex.Message
		End Try

		Return bln戻り値
	End Function

	''' <summary>
	''' Call this only after a successful Open, because the parser field is used without a Nothing
	''' check.
	''' </summary>
	Friend Overrides Sub Close()
		' 主　******************************************************************************
		' 　機能：ファイルを閉じる
		' 　備考：
		' 
		' *************************************************************************************
		With mobjReader
			.Close()
		End With

	End Sub
End Class
