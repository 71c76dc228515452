' Stand-in for YubinBarcode of YuBar.dll (declared in src/mdlAPI.vb, called by mdlACPrin.CBar処理):
' the Japan Post customer barcode ("カスタマバーコード") of a postal code and an address, computed by
' the rules Japan Post publishes (郵便番号・バーコードマニュアル):
' - the postal code's 7 digits, then the address display number (住所表示番号) taken from the
'   address: widths and letter case made uniform, "&", "/", "・" and "." dropped, kanji numbers
'   before 丁目/丁/番地/番/号/地割/線/の/ノ turned into digits, every other character (kanji, kana,
'   blanks, two or more letters in a row, an "F" for a floor after a number) made one hyphen, no
'   hyphen next to a letter nor at either end;
' - each letter is a control code and a digit (A-J = CC1 0-9, K-T = CC2 0-9, U-Z = CC3 0-5), the
'   address part is cut at 13 characters (a letter's control code in the 13th place stays) or
'   filled to 13 with CC4;
' - a check character makes the sum of all the character values (digits 0-9, "-" 10, CC1-CC8
'   11-18) a multiple of 19.
' Characters written: digits, "-", "a" to "h" for CC1 to CC8, "(" for the start code and ")" for
' the stop code: start + 20 data characters + check character + stop.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace WinApi

    Public Module YuBar

        Private Const ControlCodes As String = "abcdefgh"
        Private Const StartCode As Char = "("c
        Private Const StopCode As Char = ")"c
        Private Const KanjiDigits As String = "〇一二三四五六七八九"

        ''' <summary>
        ''' Writes the barcode characters of postal code incode1 and address p1 into outcode.
        ''' Returns 0, or 1 (outcode left empty) when the postal code is not 7 digits.
        ''' </summary>
        Public Function YubinBarcode(ByVal incode1 As String, ByVal p1 As String, ByVal outcode As StringBuilder) As Integer
            outcode.Length = 0
            Dim zip As String = Regex.Replace(Narrow(OrEmpty(incode1)), "[^0-9]", "")
            If zip.Length <> 7 Then Return 1

            Dim address As New StringBuilder
            For Each c As Char In DisplayNumber(OrEmpty(p1))
                If c >= "A"c AndAlso c <= "Z"c Then
                    Dim n As Integer = AscW(c) - AscW("A"c)
                    address.Append(ControlCodes(n \ 10)).Append(ChrW(AscW("0"c) + n Mod 10))
                Else
                    address.Append(c)
                End If
            Next
            If address.Length > 13 Then address.Length = 13
            address.Append("d"c, 13 - address.Length)

            Dim data As String = zip & address.ToString()
            Dim sum As Integer = 0
            For Each c As Char In data
                sum += CharValue(c)
            Next
            Dim check As Integer = (19 - sum Mod 19) Mod 19
            outcode.Append(StartCode).Append(data).Append(ValueChar(check)).Append(StopCode)
            Return 0
        End Function

        ''' <summary>The address display number: digits, single letters and hyphens.</summary>
        Private Function DisplayNumber(ByVal address As String) As String
            Dim s As String = Narrow(address).ToUpperInvariant()
            s = Regex.Replace(s, "[&/・･.]", "")
            s = Regex.Replace(s, "[〇一二三四五六七八九十百千壱弐参]+(?=丁目|丁|番地|番|号|地割|線|の|ノ)",
                              Function(m As Match) KanjiNumber(m.Value).ToString())
            Dim out As New StringBuilder
            Dim i As Integer = 0
            While i < s.Length
                If IsDigit(s(i)) Then
                    out.Append(s(i))
                    i += 1
                ElseIf IsLetter(s(i)) Then
                    Dim j As Integer = i
                    While j < s.Length AndAlso IsLetter(s(j))
                        j += 1
                    End While
                    Dim floor As Boolean = s(i) = "F"c AndAlso i > 0 AndAlso IsDigit(s(i - 1)) AndAlso (j = s.Length OrElse Not IsDigit(s(j)))
                    out.Append(If(j - i = 1 AndAlso Not floor, s(i), "-"c))
                    i = j
                Else
                    out.Append("-"c)
                    i += 1
                End If
            End While
            Dim result As String = Regex.Replace(out.ToString(), "-+", "-")
            result = Regex.Replace(result, "-(?=[A-Z])|(?<=[A-Z])-", "")
            Return result.Trim("-"c)
        End Function

        ' 十一 = 11, 二十 = 20, 百一 = 101, 二〇三 = 203.
        Private Function KanjiNumber(ByVal text As String) As Integer
            Dim total As Integer = 0
            Dim current As Integer = 0
            Dim hasDigit As Boolean = False
            For Each c As Char In text.Replace("壱"c, "一"c).Replace("弐"c, "二"c).Replace("参"c, "三"c)
                Dim d As Integer = KanjiDigits.IndexOf(c)
                If d >= 0 Then
                    current = If(hasDigit, current * 10 + d, d)
                    hasDigit = True
                Else
                    Dim unit As Integer = If(c = "十"c, 10, If(c = "百"c, 100, 1000))
                    total += If(hasDigit, current, 1) * unit
                    current = 0
                    hasDigit = False
                End If
            Next
            Return total + current
        End Function

        ' Full-width ASCII and the ideographic space as their half-width forms; text ends at a null.
        Private Function Narrow(ByVal text As String) As String
            Dim sb As New StringBuilder(text.Length)
            For Each c As Char In text
                If c = ChrW(0) Then Exit For
                If c >= ChrW(&HFF01) AndAlso c <= ChrW(&HFF5E) Then
                    sb.Append(ChrW(AscW(c) - &HFEE0))
                ElseIf c = ChrW(&H3000) Then
                    sb.Append(" "c)
                Else
                    sb.Append(c)
                End If
            Next
            Return sb.ToString()
        End Function

        Private Function OrEmpty(ByVal text As String) As String
            Return If(text, "")
        End Function

        Private Function IsDigit(ByVal c As Char) As Boolean
            Return c >= "0"c AndAlso c <= "9"c
        End Function

        Private Function IsLetter(ByVal c As Char) As Boolean
            Return c >= "A"c AndAlso c <= "Z"c
        End Function

        Private Function CharValue(ByVal c As Char) As Integer
            If IsDigit(c) Then Return AscW(c) - AscW("0"c)
            If c = "-"c Then Return 10
            Return 11 + ControlCodes.IndexOf(c)
        End Function

        Private Function ValueChar(ByVal value As Integer) As Char
            If value < 10 Then Return ChrW(AscW("0"c) + value)
            If value = 10 Then Return "-"c
            Return ControlCodes(value - 11)
        End Function

    End Module

End Namespace
