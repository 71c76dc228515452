' Build tool (not part of the program): makes the .xls templates that the program opens from
' Xls\ out of their readable descriptions, one text file per book (src/Xls/<book>.txt gives
' <book>.xls). A description holds, line by line:
'   # ...                  a comment
'   sheet NAME [NAME ...]  starts a sheet; with several names, one sheet of each name, all of the
'                          cells that follow
'   A1 text                puts the text into the cell (the first space or tab ends the address;
'                          the rest of the line is the text, "**name" being a variable name)
' Usage: XlsTemplates <description folder> <output folder>
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Module Program

    Function Main(ByVal args() As String) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: XlsTemplates <description folder> <output folder>")
            Return 2
        End If
        Directory.CreateDirectory(args(1))
        For Each strSource As String In Directory.GetFiles(args(0), "*.txt")
            Dim strTarget As String = Path.Combine(args(1), Path.GetFileNameWithoutExtension(strSource) & ".xls")
            Try
                Dim book As HSSFWorkbook = Make(File.ReadAllLines(strSource, Encoding.UTF8))
                Using fs As New FileStream(strTarget, FileMode.Create, FileAccess.Write)
                    book.Write(fs)
                End Using
            Catch ex As Exception
                Console.Error.WriteLine(strSource & ": " & ex.Message)
                Return 1
            End Try
        Next
        Return 0
    End Function

    Private Function Make(ByVal lines() As String) As HSSFWorkbook
        Dim book As New HSSFWorkbook()
        Dim sheets As New List(Of ISheet)
        For intLine As Integer = 0 To lines.Length - 1
            Dim strLine As String = lines(intLine).TrimEnd(ControlChars.Cr)
            If strLine.Trim(" "c, ControlChars.Tab) = "" OrElse strLine.StartsWith("#") Then Continue For
            Dim intSpace As Integer = strLine.IndexOfAny({" "c, ControlChars.Tab})
            Dim strHead As String = If(intSpace < 0, strLine, strLine.Substring(0, intSpace))
            Dim strRest As String = If(intSpace < 0, "", strLine.Substring(intSpace + 1).TrimStart(" "c, ControlChars.Tab))
            If strHead = "sheet" Then
                sheets.Clear()
                For Each strName As String In strRest.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    sheets.Add(book.CreateSheet(strName))
                Next
            ElseIf sheets.Count = 0 Then
                Throw New InvalidDataException("line " & (intLine + 1) & ": a cell before the first sheet line")
            Else
                Dim ref As New CellReference(strHead)
                For Each objSheet As ISheet In sheets
                    Dim row As IRow = If(objSheet.GetRow(ref.Row), objSheet.CreateRow(ref.Row))
                    row.CreateCell(ref.Col).SetCellValue(strRest)
                Next
            End If
        Next
        Return book
    End Function

End Module
