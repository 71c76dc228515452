''' <summary>
''' Converts dates between Gregorian and Japanese-era text and formats numbers, using culture
''' objects built once in the shared constructor. String inputs go through TryParse, which tries a
''' Gregorian en-US reading before a Japanese-calendar ja-JP reading, so 和暦変換 and 西暦変換 accept either
''' form. The era table lets the three-argument 和暦変換 swap the printed era name for a letter or
''' digit. Conversion failures mostly fall back to the input's own text or an empty string rather
''' than throwing.
''' </summary>
Public Class C日付
    Friend Const 書式_和暦年月日 As String = "gy年M月d日"
    Friend Const 書式_和暦スラッシュ As String = "gy/M/d"
    Friend Const 書式_西暦年月日 As String = "yyyy年M月d日"
    Friend Const 書式_西暦スラッシュ As String = "yyyy/MM/dd"
    Friend Const 書式_西暦区切りなし As String = "yyyyMMdd"
    Friend Const 書式_時刻コロン As String = "HH:mm:ss"
    Friend Const 書式_時刻区切りなし As String = "HHmmss"
    Friend Const 書式_時分コロン As String = "HH:mm"
    Friend Const 書式_時分区切りなし As String = "HHmm"

    ''' <summary>
    ''' Era table: row 0 is the era name the Japanese calendar prints, and rows 1 to 3 are
    ''' replacement forms (capital letter, digit, lower-case letter); columns run from oldest era to
    ''' newest.
    ''' </summary>
    Friend Shared 辞書_元号 As String(,) = Nothing
    Private Shared mFormatJP As System.Globalization.DateTimeFormatInfo
    Private Shared mFormatGG As System.Globalization.DateTimeFormatInfo
    Private Shared mFormatNum As System.Globalization.NumberFormatInfo = New System.Globalization.CultureInfo("en-US", False).NumberFormat

    Shared Sub New()
        '和暦変換に必要な項目等を初期化
        mFormatGG = New System.Globalization.CultureInfo("en-US", False).DateTimeFormat
        mFormatGG.Calendar = New System.Globalization.GregorianCalendar
        mFormatJP = New System.Globalization.CultureInfo("ja-JP", False).DateTimeFormat
        ' JapaneseCalendar makes "g" print the era name and "y" the year within that era, which
        ' 書式_和暦年月日 and 書式_和暦スラッシュ rely on.
        mFormatJP.Calendar = New System.Globalization.JapaneseCalendar

        ReDim 辞書_元号(3, 4)
        辞書_元号(0, 0) = "明治" : 辞書_元号(1, 0) = "M" : 辞書_元号(2, 0) = "1" : 辞書_元号(3, 0) = "m"
        辞書_元号(0, 1) = "大正" : 辞書_元号(1, 1) = "T" : 辞書_元号(2, 1) = "2" : 辞書_元号(3, 1) = "t"
        辞書_元号(0, 2) = "昭和" : 辞書_元号(1, 2) = "S" : 辞書_元号(2, 2) = "3" : 辞書_元号(3, 2) = "s"
        辞書_元号(0, 3) = "平成" : 辞書_元号(1, 3) = "H" : 辞書_元号(2, 3) = "4" : 辞書_元号(3, 3) = "h"
        辞書_元号(0, 4) = "令和" : 辞書_元号(1, 4) = "R" : 辞書_元号(2, 4) = "5" : 辞書_元号(3, 4) = "r"
    End Sub

    Public Shared Function 和暦変換(ByVal dat日付 As Object, Optional ByVal strFormat As String = 書式_和暦年月日) As String
        ' Only a boxed Date or a String is converted; other types go straight to ToString. dat日付
        ' must not be Nothing, since GetType is called on it.
        If dat日付.GetType Is GetType(Date) Then
            Try
                ' A bad format, or a date outside the Japanese calendar's supported range, throws
                ' here, and the Date's own text is returned instead.
                Return CType(dat日付, Date).ToString(strFormat, mFormatJP)
            Catch ex As Exception
                Return dat日付.ToString
            End Try
        ElseIf dat日付.GetType Is GetType(String) Then
            Dim objDat日付 As New Date
            Dim strDat日付 As String = dat日付

            If TryParse(strDat日付, objDat日付) Then
                Try
                    Return objDat日付.ToString(strFormat, mFormatJP)
                Catch ex As Exception
                    Return dat日付.ToString
                End Try
            End If
        End If

        Return dat日付.ToString
    End Function

    Public Shared Function 和暦変換(ByVal dat日付 As Object, ByVal strFormat As String, ByVal intKind As Integer) As String
        Dim str和暦 As String = 和暦変換(dat日付, strFormat)
        ' UBound(辞書_元号, 1) is 3, so only intKind 1 to 3 selects a replacement row; any other value
        ' returns the converted text unchanged.
        If intKind > 0 And intKind <= UBound(辞書_元号, 1) Then
            ' Eras are checked in table order and only the first one found is replaced; e.g. text
            ' containing 平成 with intKind 2 gets 4 in its place.
            For intLoop As Integer = 0 To UBound(辞書_元号, 2)
                If str和暦.IndexOf(辞書_元号(0, intLoop)) >= 0 Then
                    Return str和暦.Replace(辞書_元号(0, intLoop), 辞書_元号(intKind, intLoop))
                End If
            Next
        End If
        Return str和暦
    End Function

    Public Shared Function 西暦変換(ByVal dat日付 As Object, Optional ByVal strFormat As String = 書式_西暦スラッシュ) As String
        If dat日付.GetType Is GetType(Date) Then
            ' Unlike 和暦変換, there is no Try here, so a bad strFormat raises an exception to the
            ' caller.
            Return CType(dat日付, Date).ToString(strFormat, mFormatGG)
        ElseIf dat日付.GetType Is GetType(String) Then
            Dim objDat日付 As New Date
            Dim strDat日付 As String = dat日付

            If TryParse(strDat日付, objDat日付) Then
                Return objDat日付.ToString(strFormat, mFormatGG)
            End If
        End If

        Return dat日付.ToString
    End Function

    Public Shared Function 日付変換(ByVal str日付 As String,
                                 ByVal str変換前書式 As String,
                                 ByVal str変換後書式 As String) As String
        Dim strRet As String = ""
        Try
            ' str日付 must match str変換前書式 exactly; a mismatch, Nothing or empty input is swallowed
            ' and "" is returned.
            strRet = Date.ParseExact(str日付, str変換前書式, mFormatGG).ToString(str変換後書式, mFormatGG)
        Catch ex As Exception
        End Try
        Return strRet
    End Function

    Public Shared Function TryParse(ByVal str日付 As String, ByRef dat変換結果 As Date) As Boolean
        '--------------------------------------------------------------------------------------
        '   引数    str日付 : 日付         dat変換結果 : 変換結果格納用
        '-------------------------------------------------------------------------------------- 
        '   機能    変換可の日付ならTrue
        '--------------------------------------------------------------------------------------
        Try
            '西暦変換可能なら変換（システムの西暦変換機能を使用）
            Dim dat As Date = Date.MinValue
            ' The Gregorian reading runs first, so only strings it rejects, such as ones starting
            ' with an era name, reach the Japanese-calendar attempt. dat変換結果 keeps its prior value
            ' when both attempts fail.
            If Date.TryParse(str日付, mFormatGG, Globalization.DateTimeStyles.None, dat) Then
                dat変換結果 = dat
                Return True
            End If
        Catch ex As Exception
        End Try

        Try
            Dim dat As Date = Date.MinValue
            If Date.TryParse(str日付, mFormatJP, Globalization.DateTimeStyles.None, dat) Then
                dat変換結果 = dat
                Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>日付書式を変換する</summary>
    ''' <remarks>日付書式などが異なっている場合にも対応。
    ''' 注意：元号付の場合は必ず年月日の間の区切り文字は「年月日」と
    ''' 指定した書式に統一した文字列を指定すること</remarks>
    Public Shared Function Parse(ByVal str日付 As String) As Date
        If str日付 Is Nothing Then Throw New ArgumentNullException("str日付")
        '西暦変換可能なら変換（システムの西暦変換機能を使用）
        Try
            Dim dat日付 As Date = Date.MinValue
            If Date.TryParse(str日付, mFormatGG, Globalization.DateTimeStyles.None, dat日付) Then
                Return dat日付
            End If
        Catch ex As Exception
        End Try

        ' Unlike in TryParse, this attempt is not guarded, so input that neither reading accepts
        ' throws FormatException.
        Return Date.Parse(str日付, mFormatJP)
    End Function

    Public Shared Function NumberFormat(ByVal numValue As Object, ByVal strFormat As String) As String
        ' Dispatch is on the exact runtime type so that the fixed en-US separators apply. Other
        ' types, such as String, ignore strFormat and use ToString. numValue must not be Nothing.
        Dim objType As Type = numValue.GetType

        If objType Is GetType(Integer) Then
            Return CType(numValue, Integer).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(Long) Then
            Return CType(numValue, Long).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(Short) Then
            Return CType(numValue, Short).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(Double) Then
            Return CType(numValue, Double).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(Decimal) Then
            Return CType(numValue, Decimal).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(Single) Then
            Return CType(numValue, Single).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(Byte) Then
            Return CType(numValue, Byte).ToString(strFormat, mFormatNum)
        ElseIf objType Is GetType(SByte) Then
            Return CType(numValue, SByte).ToString(strFormat, mFormatNum)
        Else
            Return numValue.ToString()
        End If
    End Function
End Class
