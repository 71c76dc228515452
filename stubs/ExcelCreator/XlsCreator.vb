' Stand-in for ExcelCreator (class XlsCreator), the commercial library with which the program fills
' .xls books from templates without Excel. It holds only what the program calls and does the work
' with NPOI (HSSF, the .xls format):
' - OpenBook reads a book, CreateBook makes a new one; CloseBook(True) writes it back to its file.
' - A template marks the cells to fill with variable names: a cell whose text is "**name".
'   GetVarNamePos gives where a name stands (Width = column, Height = row, both from 0; -1 when the
'   sheet has no such name), and Cell("**name", dx, dy) is the cell dx columns and dy rows from it.
'   Where the names stand is taken when the book is opened (and when a sheet is copied), so
'   writing over a name, copying rows or pasting does not move it. Names left unfilled are cleared
'   when the book is saved.
' - Cell("A1") / Cell("A1:P32") and Pos(x, y) / Pos(x1, y1, x2, y2) address cells directly.
' - RowCopy(from, to) writes the cells, styles and height of one row over another (nothing is
'   inserted); Copy and Paste do the same for a range.
' All of it works on the current sheet (SheetNo).
Imports System.Drawing
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace ExcelCreator

    ''' <summary>The file format of a new book; only .xls is made.</summary>
    Public Enum xlVersion
        xlVersion2003
    End Enum

    ''' <summary>The kind of line drawn on a cell's edge; each is a thin solid line.</summary>
    Public Enum xlLineStyle
        lsNormal
        xlSolid
    End Enum

    ''' <summary>The weight of the lines that Attr.Box draws around a range.</summary>
    Public Enum xlBoxType
        xlLineThin
    End Enum

    Public Class XlsCreator
        Implements IDisposable

        Private mBook As IWorkbook
        Private mPath As String
        Private mSheetNo As Integer
        ' Where each variable name stands, per sheet, as the sheet was when opened or copied.
        Private ReadOnly mVarNames As New Dictionary(Of ISheet, Dictionary(Of String, List(Of Size)))
        ' Styles and fonts made from others by the Attr settings, so that each is made once.
        Private ReadOnly mStyles As New Dictionary(Of String, ICellStyle)
        Private mClip As Workbook.Cell

        ''' <summary>Reads the book in the file; the password is not used (the templates have none).</summary>
        Public Sub OpenBook(ByVal FileName As String, ByVal Password As String)
            Dispose()
            Using fs As New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                mBook = New HSSFWorkbook(fs)
            End Using
            mPath = FileName
            mSheetNo = 0
            For i As Integer = 0 To mBook.NumberOfSheets - 1
                ReadVarNames(mBook.GetSheetAt(i))
            Next
        End Sub

        ''' <summary>Makes a new book of SheetCount empty sheets and writes it to the file at once.</summary>
        Public Sub CreateBook(ByVal FileName As String, ByVal SheetCount As Integer, ByVal Version As xlVersion)
            Dispose()
            mBook = New HSSFWorkbook()
            For i As Integer = 1 To SheetCount
                ReadVarNames(mBook.CreateSheet("Sheet" & i))
            Next
            mPath = FileName
            mSheetNo = 0
            Save()
        End Sub

        ''' <summary>Closes the book; with Save True it is first written back to its file.</summary>
        Public Sub CloseBook(ByVal Save As Boolean)
            If mBook Is Nothing Then Return
            If Save Then
                ClearVarNames()
                Me.Save()
            End If
            Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If mBook IsNot Nothing Then mBook.Close()
            mBook = Nothing
            mVarNames.Clear()
            mStyles.Clear()
            mClip = Nothing
        End Sub

        ''' <summary>The current sheet, from 0.</summary>
        Public Property SheetNo As Integer
            Get
                Return mSheetNo
            End Get
            Set(ByVal value As Integer)
                mBook.GetSheetAt(value)
                mSheetNo = value
            End Set
        End Property

        ''' <summary>The number (from 0) of the sheet with this name, or -1.</summary>
        Public Function SheetNo2(ByVal SheetName As String) As Integer
            Return mBook.GetSheetIndex(SheetName)
        End Function

        ''' <summary>The sheet shown when the book is opened.</summary>
        Public Property ActiveSheet As Integer
            Get
                Return mBook.ActiveSheetIndex
            End Get
            Set(ByVal value As Integer)
                mBook.SetActiveSheet(value)
                For i As Integer = 0 To mBook.NumberOfSheets - 1
                    mBook.GetSheetAt(i).IsSelected = (i = value)
                Next
            End Set
        End Property

        ''' <summary>The name of the current sheet.</summary>
        Public Property SheetName As String
            Get
                Return mBook.GetSheetName(mSheetNo)
            End Get
            Set(ByVal value As String)
                mBook.SetSheetName(mSheetNo, value)
            End Set
        End Property

        Public ReadOnly Property SheetCount As Integer
            Get
                Return mBook.NumberOfSheets
            End Get
        End Property

        ''' <summary>Deletes Count sheets from sheet SheetNo on.</summary>
        Public Sub DelSheet(ByVal SheetNo As Integer, ByVal Count As Integer)
            Dim intActive As Integer = mBook.ActiveSheetIndex
            For i As Integer = 1 To Count
                mVarNames.Remove(mBook.GetSheetAt(SheetNo))
                mBook.RemoveSheetAt(SheetNo)
            Next
            If mSheetNo >= SheetNo + Count Then
                mSheetNo -= Count
            ElseIf mSheetNo >= SheetNo Then
                mSheetNo = SheetNo
            End If
            mSheetNo = Math.Max(0, Math.Min(mSheetNo, mBook.NumberOfSheets - 1))
            If intActive >= SheetNo + Count Then
                intActive -= Count
            ElseIf intActive >= SheetNo Then
                intActive = SheetNo
            End If
            ActiveSheet = Math.Max(0, Math.Min(intActive, mBook.NumberOfSheets - 1))
        End Sub

        ''' <summary>Copies sheet SrcSheetNo to a new sheet named SheetName that stands at DstSheetNo.</summary>
        Public Sub CopySheet(ByVal SrcSheetNo As Integer, ByVal DstSheetNo As Integer, ByVal SheetName As String)
            Dim objSheet As ISheet = mBook.CloneSheet(SrcSheetNo)
            mBook.SetSheetName(mBook.GetSheetIndex(objSheet), SheetName)
            mBook.SetSheetOrder(SheetName, DstSheetNo)
            ' Only one sheet may be selected when the book is opened.
            objSheet.IsSelected = False
            ReadVarNames(objSheet)
        End Sub

        ''' <summary>Writes the cells, styles and height of row SrcRow over row DstRow (rows from 0).</summary>
        Public Sub RowCopy(ByVal SrcRow As Integer, ByVal DstRow As Integer)
            Dim objSheet As ISheet = CurrentSheet
            Dim rowSrc As IRow = objSheet.GetRow(SrcRow)
            Dim rowDst As IRow = If(objSheet.GetRow(DstRow), objSheet.CreateRow(DstRow))
            For Each c As ICell In rowDst.Cells.ToList()
                rowDst.RemoveCell(c)
            Next
            If rowSrc Is Nothing Then Return
            For Each c As ICell In rowSrc.Cells
                CopyCell(c, rowDst, c.ColumnIndex)
            Next
            rowDst.Height = rowSrc.Height
            rowDst.ZeroHeight = rowSrc.ZeroHeight
            For i As Integer = objSheet.NumMergedRegions - 1 To 0 Step -1
                Dim rng As CellRangeAddress = objSheet.GetMergedRegion(i)
                If rng.FirstRow = SrcRow AndAlso rng.LastRow = SrcRow Then
                    objSheet.AddMergedRegion(New CellRangeAddress(DstRow, DstRow, rng.FirstColumn, rng.LastColumn))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Where the Index-th cell (from 0) holding the variable name stands on the current sheet:
        ''' Width is the column and Height the row; both are -1 when it is not there.
        ''' </summary>
        Public Function GetVarNamePos(ByVal VarName As String, Optional ByVal Index As Integer = 0) As Size
            Dim lst As List(Of Size) = Nothing
            If mVarNames(CurrentSheet).TryGetValue(VarName, lst) AndAlso Index < lst.Count Then
                Return lst(Index)
            End If
            Return New Size(-1, -1)
        End Function

        ''' <summary>Whether the current sheet holds the variable name.</summary>
        Public Function VarCheck(ByVal VarName As String) As Boolean
            Return mVarNames(CurrentSheet).ContainsKey(VarName)
        End Function

        ''' <summary>
        ''' The cell ColOffset columns and RowOffset rows from where the variable name "**name"
        ''' stands, or the cell or range given as "A1" or "A1:P32".
        ''' </summary>
        Public Function Cell(ByVal CellName As String, Optional ByVal ColOffset As Integer = 0, Optional ByVal RowOffset As Integer = 0) As Workbook.Cell
            Dim rng As CellRangeAddress
            If CellName.StartsWith("**") Then
                Dim pos As Size = GetVarNamePos(CellName)
                If pos.Width < 0 Then
                    Throw New ArgumentException("変数名がありません: " & CellName)
                End If
                rng = New CellRangeAddress(pos.Height, pos.Height, pos.Width, pos.Width)
            Else
                rng = CellRangeAddress.ValueOf(CellName)
            End If
            Return New Workbook.Cell(Me, CurrentSheet, rng.FirstColumn + ColOffset, rng.FirstRow + RowOffset,
                                     rng.LastColumn + ColOffset, rng.LastRow + RowOffset)
        End Function

        ''' <summary>The cell at column X and row Y (from 0).</summary>
        Public Function Pos(ByVal X As Integer, ByVal Y As Integer) As Workbook.Cell
            Return New Workbook.Cell(Me, CurrentSheet, X, Y, X, Y)
        End Function

        ''' <summary>The range from column X1, row Y1 to column X2, row Y2 (from 0).</summary>
        Public Function Pos(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Workbook.Cell
            Return New Workbook.Cell(Me, CurrentSheet, X1, Y1, X2, Y2)
        End Function

        Private ReadOnly Property CurrentSheet As ISheet
            Get
                Return mBook.GetSheetAt(mSheetNo)
            End Get
        End Property

        Friend Property Clip As Workbook.Cell
            Get
                Return mClip
            End Get
            Set(ByVal value As Workbook.Cell)
                mClip = value
            End Set
        End Property

        ''' <summary>A style like the cell's own with one change; each such style is made once.</summary>
        Friend Function DerivedStyle(ByVal cellStyle As ICellStyle, ByVal change As String, ByVal apply As Action(Of ICellStyle)) As ICellStyle
            Dim strKey As String = cellStyle.Index & "|" & change
            Dim objStyle As ICellStyle = Nothing
            If Not mStyles.TryGetValue(strKey, objStyle) Then
                objStyle = mBook.CreateCellStyle()
                objStyle.CloneStyleFrom(cellStyle)
                apply(objStyle)
                mStyles(strKey) = objStyle
            End If
            Return objStyle
        End Function

        ''' <summary>A font like the style's own in another face.</summary>
        Friend Function FontNamed(ByVal cellStyle As ICellStyle, ByVal fontName As String) As IFont
            Dim f As IFont = cellStyle.GetFont(mBook)
            Dim objFont As IFont = mBook.FindFont(f.IsBold, f.Color, CShort(f.FontHeight), fontName, f.IsItalic, f.IsStrikeout, f.TypeOffset, f.Underline)
            If objFont Is Nothing Then
                objFont = mBook.CreateFont()
                objFont.CloneStyleFrom(f)
                objFont.FontName = fontName
            End If
            Return objFont
        End Function

        ''' <summary>Copies a cell's value and style into column col of the row (a missing cell clears it).</summary>
        Friend Shared Sub CopyCell(ByVal src As ICell, ByVal rowDst As IRow, ByVal col As Integer)
            Dim dst As ICell = rowDst.GetCell(col)
            If dst IsNot Nothing Then rowDst.RemoveCell(dst)
            If src Is Nothing Then Return
            dst = rowDst.CreateCell(col)
            dst.CellStyle = src.CellStyle
            Select Case src.CellType
                Case CellType.String
                    dst.SetCellValue(src.RichStringCellValue)
                Case CellType.Numeric
                    dst.SetCellValue(src.NumericCellValue)
                Case CellType.Boolean
                    dst.SetCellValue(src.BooleanCellValue)
                Case CellType.Formula
                    dst.SetCellFormula(src.CellFormula)
                Case CellType.Error
                    dst.SetCellErrorValue(src.ErrorCellValue)
            End Select
        End Sub

        Private Sub ReadVarNames(ByVal objSheet As ISheet)
            Dim dic As New Dictionary(Of String, List(Of Size))
            For Each row As IRow In objSheet
                For Each c As ICell In row.Cells
                    If c.CellType = CellType.String AndAlso c.StringCellValue.StartsWith("**") Then
                        If Not dic.ContainsKey(c.StringCellValue) Then dic(c.StringCellValue) = New List(Of Size)
                        dic(c.StringCellValue).Add(New Size(c.ColumnIndex, c.RowIndex))
                    End If
                Next
            Next
            mVarNames(objSheet) = dic
        End Sub

        ' Variable names are marks of the template, not text of the report.
        Private Sub ClearVarNames()
            For i As Integer = 0 To mBook.NumberOfSheets - 1
                For Each row As IRow In mBook.GetSheetAt(i)
                    For Each c As ICell In row.Cells
                        If c.CellType = CellType.String AndAlso c.StringCellValue.StartsWith("**") Then
                            c.SetBlank()
                        End If
                    Next
                Next
            Next
        End Sub

        Private Sub Save()
            Using fs As New FileStream(mPath, FileMode.Create, FileAccess.Write)
                mBook.Write(fs)
            End Using
        End Sub

    End Class

End Namespace
