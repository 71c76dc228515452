' Stand-in for the INI-file functions of KERNEL32.DLL (GetPrivateProfileString in its two forms,
' WritePrivateProfileString, GetPrivateProfileSection, GetLastError) that src/mdlAPI.vb declares.
' It reads and writes the same "[section]" / "key=value" text files, with the return values,
' defaults and error codes of Windows. Files are read as UTF-8 (UTF-16 when they start with its
' mark) and written back in the encoding they were read in; a new file is UTF-8.
Imports System.IO
Imports System.Text

Namespace WinApi

    Public Module Kernel32

        Private Const ERROR_SUCCESS As Integer = 0
        Private Const ERROR_FILE_NOT_FOUND As Integer = 2
        Private Const ERROR_PATH_NOT_FOUND As Integer = 3
        Private Const ERROR_ACCESS_DENIED As Integer = 5
        Private Const ERROR_MORE_DATA As Integer = 234

        <ThreadStatic> Private mLastError As Integer

        ''' <summary>The code that the last call of this module left on this thread.</summary>
        Public Function GetLastError() As Integer
            Return mLastError
        End Function

        ''' <summary>
        ''' StringBuilder form: the value replaces the builder's text (a list of names, asked for with
        ''' a Nothing section or key, reaches the builder only up to its first null, as marshalled).
        ''' </summary>
        Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                                ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
            Dim data As String = Nothing
            Dim count As Integer = ProfileString(lpAppName, lpKeyName, lpDefault, nSize, lpFileName, data)
            If lpReturnedString IsNot Nothing Then
                lpReturnedString.Length = 0
                lpReturnedString.Append(data.Split(ChrW(0))(0))
            End If
            Return count
        End Function

        ''' <summary>String form: the text is written into the buffer in place, nulls included, its length kept.</summary>
        Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String,
                                                ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
            Dim data As String = Nothing
            Dim count As Integer = ProfileString(lpAppName, lpKeyName, lpDefault, nSize, lpFileName, data)
            lpReturnedString = IntoBuffer(lpReturnedString, data)
            Return count
        End Function

        ''' <summary>Every line of the section, each ended by a null and the list by a second one.</summary>
        Public Function GetPrivateProfileSection(ByVal lpAppName As String, ByRef lpReturnedString As String,
                                                 ByVal nSize As Integer, ByVal lpFileName As String) As Integer
            Dim items As New List(Of String)
            Dim lines As List(Of String) = ReadLines(lpFileName, Nothing)
            Dim first As Integer, last As Integer
            If lines IsNot Nothing AndAlso FindSection(lines, lpAppName, first, last) Then
                For i As Integer = first + 1 To last
                    If lines(i).Trim() <> "" Then items.Add(lines(i).Trim())
                Next
            End If
            Dim data As String = Nothing
            Dim count As Integer = NullList(items, nSize, data)
            lpReturnedString = IntoBuffer(lpReturnedString, data)
            Return count
        End Function

        ''' <summary>
        ''' Sets key=value in the section: a new section goes to the end of the file, a new key to the
        ''' end of its section, a missing file is made. A Nothing value deletes the key, a Nothing key
        ''' the whole section. Returns nonzero on success, 0 (with GetLastError) on failure.
        ''' </summary>
        Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String,
                                                  ByVal lpFileName As String) As Integer
            mLastError = ERROR_SUCCESS
            ' With no section Windows only flushes its cache.
            If lpAppName Is Nothing Then Return 1
            Try
                Dim enc As Encoding = New UTF8Encoding(False)
                Dim lines As List(Of String) = ReadLines(lpFileName, enc)
                If lines Is Nothing Then lines = New List(Of String)
                Dim first As Integer, last As Integer
                If Not FindSection(lines, lpAppName, first, last) Then
                    If lpKeyName Is Nothing OrElse lpString Is Nothing Then Return 1
                    lines.Add("[" & lpAppName & "]")
                    lines.Add(lpKeyName & "=" & lpString)
                ElseIf lpKeyName Is Nothing Then
                    lines.RemoveRange(first, last - first + 1)
                Else
                    Dim at As Integer = FindKey(lines, first, last, lpKeyName)
                    If lpString Is Nothing Then
                        If at >= 0 Then lines.RemoveAt(at)
                    ElseIf at >= 0 Then
                        lines(at) = lpKeyName & "=" & lpString
                    Else
                        Dim after As Integer = last
                        While after > first AndAlso lines(after).Trim() = ""
                            after -= 1
                        End While
                        lines.Insert(after + 1, lpKeyName & "=" & lpString)
                    End If
                End If
                File.WriteAllText(LocalPath(lpFileName), String.Join(vbCrLf, lines) & vbCrLf, enc)
                mLastError = ERROR_SUCCESS
                Return 1
            Catch ex As DirectoryNotFoundException
                mLastError = ERROR_PATH_NOT_FOUND
            Catch ex As FileNotFoundException
                mLastError = ERROR_FILE_NOT_FOUND
            Catch ex As UnauthorizedAccessException
                mLastError = ERROR_ACCESS_DENIED
            Catch ex As IOException
                mLastError = ERROR_ACCESS_DENIED
            End Try
            Return 0
        End Function

        ' Fills data with what Windows writes into the buffer (closing nulls included) and returns
        ' the count it returns: the value of the key; with a Nothing key the names of the section's
        ' keys, with a Nothing section the names of all sections. The default, its trailing blanks
        ' cut, stands for a missing file, section or key.
        Private Function ProfileString(ByVal section As String, ByVal key As String, ByVal def As String,
                                       ByVal nSize As Integer, ByVal fileName As String, ByRef data As String) As Integer
            mLastError = ERROR_SUCCESS
            Dim lines As List(Of String) = ReadLines(fileName, Nothing)
            If section Is Nothing OrElse key Is Nothing Then
                Dim names As New List(Of String)
                If lines IsNot Nothing Then
                    Dim first As Integer = -1, last As Integer
                    If section Is Nothing Then
                        For Each line As String In lines
                            Dim name As String = SectionName(line)
                            If name IsNot Nothing Then names.Add(name)
                        Next
                    ElseIf FindSection(lines, section, first, last) Then
                        For i As Integer = first + 1 To last
                            Dim name As String = KeyName(lines(i))
                            If name IsNot Nothing Then names.Add(name)
                        Next
                    End If
                End If
                Return NullList(names, nSize, data)
            End If

            Dim value As String = If(def, "").TrimEnd(" "c)
            If lines IsNot Nothing Then
                Dim first As Integer, last As Integer
                If FindSection(lines, section, first, last) Then
                    Dim at As Integer = FindKey(lines, first, last, key)
                    If at >= 0 Then
                        value = lines(at).Substring(lines(at).IndexOf("="c) + 1).Trim(" "c, vbTab(0))
                        If value.Length >= 2 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value(value.Length - 1) = value(0) Then
                            value = value.Substring(1, value.Length - 2)
                        End If
                    End If
                End If
            End If
            If nSize <= 0 Then
                data = ""
                Return 0
            End If
            If value.Length > nSize - 1 Then
                value = value.Substring(0, nSize - 1)
                mLastError = ERROR_MORE_DATA
            End If
            data = value & ChrW(0)
            Return value.Length
        End Function

        ' Names each ended by a null, the list by a second null; cut to nSize as Windows cuts it
        ' (then the count is nSize - 2).
        Private Function NullList(ByVal names As List(Of String), ByVal nSize As Integer, ByRef data As String) As Integer
            Dim all As New StringBuilder
            For Each name As String In names
                all.Append(name).Append(ChrW(0))
            Next
            If all.Length = 0 Then all.Append(ChrW(0))
            all.Append(ChrW(0))
            If nSize < 2 Then
                data = ""
                Return 0
            End If
            If all.Length > nSize Then
                mLastError = ERROR_MORE_DATA
                data = all.ToString(0, nSize - 2) & ChrW(0) & ChrW(0)
                Return nSize - 2
            End If
            data = all.ToString()
            Return If(names.Count = 0, 0, all.Length - 1)
        End Function

        ' The buffer as the caller sees it after Windows wrote data at its start.
        Private Function IntoBuffer(ByVal buffer As String, ByVal data As String) As String
            If buffer Is Nothing OrElse buffer.Length <= data.Length Then Return data
            Return data & buffer.Substring(data.Length)
        End Function

        ' The file's lines, Nothing (last error 2) when it is missing; enc receives its encoding.
        Private Function ReadLines(ByVal fileName As String, ByRef enc As Encoding) As List(Of String)
            Dim path As String = LocalPath(fileName)
            If path = "" OrElse Not File.Exists(path) Then
                mLastError = ERROR_FILE_NOT_FOUND
                Return Nothing
            End If
            Using reader As New StreamReader(path, New UTF8Encoding(False), True)
                Dim text As String = reader.ReadToEnd()
                enc = reader.CurrentEncoding
                Dim lines As New List(Of String)(text.Replace(vbCrLf, vbLf).Split(ChrW(10)))
                If lines.Count > 0 AndAlso lines(lines.Count - 1) = "" Then lines.RemoveAt(lines.Count - 1)
                Return lines
            End Using
        End Function

        ' Windows paths (backslashes) as this machine writes them.
        Private Function LocalPath(ByVal fileName As String) As String
            If fileName Is Nothing Then Return ""
            If Path.DirectorySeparatorChar = "\"c Then Return fileName
            Return fileName.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

        ' Header line index of the section and the index of its last line; names match without case.
        Private Function FindSection(ByVal lines As List(Of String), ByVal section As String, ByRef first As Integer, ByRef last As Integer) As Boolean
            first = -1
            For i As Integer = 0 To lines.Count - 1
                Dim name As String = SectionName(lines(i))
                If first >= 0 AndAlso name IsNot Nothing Then
                    last = i - 1
                    Return True
                End If
                If name IsNot Nothing AndAlso String.Equals(name, section.Trim(), StringComparison.OrdinalIgnoreCase) Then first = i
            Next
            last = lines.Count - 1
            Return first >= 0
        End Function

        Private Function FindKey(ByVal lines As List(Of String), ByVal first As Integer, ByVal last As Integer, ByVal key As String) As Integer
            For i As Integer = first + 1 To last
                If String.Equals(KeyName(lines(i)), key.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Private Function SectionName(ByVal line As String) As String
            Dim t As String = line.Trim()
            If Not t.StartsWith("[") Then Return Nothing
            Dim close As Integer = t.IndexOf("]"c)
            Return If(close < 0, t.Substring(1), t.Substring(1, close - 1)).Trim()
        End Function

        ' The key of a "key=value" line; Nothing for comments and lines without "=".
        Private Function KeyName(ByVal line As String) As String
            Dim t As String = line.Trim()
            If t.StartsWith(";") OrElse t.IndexOf("="c) < 0 Then Return Nothing
            Return t.Substring(0, t.IndexOf("="c)).Trim()
        End Function

    End Module

End Namespace
