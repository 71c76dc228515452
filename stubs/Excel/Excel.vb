' Stand-in for Excel automation (Microsoft.Office.Interop.Excel), which needs Excel itself: it holds
' only what the program calls to open a saved .xls and print or preview it. The book is read with
' NPOI; what Excel would print is rendered as text (one line a row, cells parted by tabs) and handed
' with a copy of the book to the print stand-in (Printer.PrintSpool: the folder PRINTOUT beside the
' program). There is no window: Visible and WindowState are only kept.
Imports System.IO
Imports System.Text
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Printer

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlWindowState
        xlMaximized = -4137
        xlMinimized = -4140
        xlNormal = -4143
    End Enum

    ''' <summary>Excel itself: the books it has open.</summary>
    Public Class Application
        Private ReadOnly mBooks As New Workbooks()

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mBooks
            End Get
        End Property

        Public Property Visible As Boolean
        Public Property WindowState As XlWindowState = XlWindowState.xlNormal

        Public Sub Quit()
            mBooks.Close()
        End Sub
    End Class

    ''' <summary>The class that "New Application" makes in Excel's own library.</summary>
    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly mOpen As New List(Of Workbook)

        ''' <summary>Reads the book; the file is not held open.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim objBook As Workbook
            Using fs As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                objBook = New Workbook(Filename, New HSSFWorkbook(fs))
            End Using
            mOpen.Add(objBook)
            Return objBook
        End Function

        Public Sub Close()
            mOpen.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly mPath As String
        Private ReadOnly mSheets As Sheets

        Friend Sub New(ByVal path As String, ByVal book As IWorkbook)
            mPath = path
            mSheets = New Sheets(Me, book)
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return mSheets
            End Get
        End Property

        ''' <summary>Prints (or, with Preview, previews) every sheet of the book.</summary>
        Public Sub PrintOut(Optional ByVal From As Object = Nothing, Optional ByVal [To] As Object = Nothing,
                            Optional ByVal Copies As Object = Nothing, Optional ByVal Preview As Object = Nothing,
                            Optional ByVal ActivePrinter As Object = Nothing, Optional ByVal PrintToFile As Object = Nothing,
                            Optional ByVal Collate As Object = Nothing)
            Dim sb As New StringBuilder()
            For i As Integer = 1 To mSheets.Count
                sb.Append(mSheets(i).Render())
            Next
            Spool(sb.ToString(), Preview IsNot Nothing AndAlso CBool(Preview))
        End Sub

        ''' <summary>The book was only read here, so there is nothing to save.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub

        Friend Sub Spool(ByVal text As String, ByVal preview As Boolean)
            PrintSpool.Print(Path.GetFileNameWithoutExtension(mPath), preview, text, mPath)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly mSheets As New List(Of Worksheet)

        Friend Sub New(ByVal parent As Workbook, ByVal book As IWorkbook)
            For i As Integer = 0 To book.NumberOfSheets - 1
                mSheets.Add(New Worksheet(parent, book.GetSheetAt(i)))
            Next
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return mSheets.Count
            End Get
        End Property

        ''' <summary>A sheet by its number, from 1.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                Return mSheets(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly mParent As Workbook
        Private ReadOnly mSheet As ISheet

        Friend Sub New(ByVal parent As Workbook, ByVal sheet As ISheet)
            mParent = parent
            mSheet = sheet
        End Sub

        Public Sub PrintOut()
            mParent.Spool(Render(), False)
        End Sub

        Public Sub PrintPreview()
            mParent.Spool(Render(), True)
        End Sub

        ''' <summary>The sheet as text: its name, then one line a row (hidden rows left out), cells parted by tabs.</summary>
        Friend Function Render() As String
            Dim fmt As New DataFormatter()
            Dim sb As New StringBuilder()
            sb.AppendLine("[" & mSheet.SheetName & "]")
            For r As Integer = 0 To mSheet.LastRowNum
                Dim row As IRow = mSheet.GetRow(r)
                If row Is Nothing Then
                    sb.AppendLine()
                ElseIf Not row.ZeroHeight Then
                    Dim cells As New List(Of String)
                    For c As Integer = 0 To Math.Max(CInt(row.LastCellNum) - 1, -1)
                        Dim cell As ICell = row.GetCell(c)
                        cells.Add(If(cell Is Nothing, "", fmt.FormatCellValue(cell)))
                    Next
                    sb.AppendLine(String.Join(vbTab, cells).TrimEnd(ControlChars.Tab))
                End If
            Next
            sb.AppendLine()
            Return sb.ToString()
        End Function
    End Class

End Namespace
