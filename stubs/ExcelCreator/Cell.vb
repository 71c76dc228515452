' Part of the stand-in for ExcelCreator (see XlsCreator.vb): the cell or range that XlsCreator's Cell
' and Pos give, with the value and look the program sets on it, written through NPOI.
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace ExcelCreator.Workbook

    ''' <summary>A cell, or a range of cells from (X1, Y1) to (X2, Y2), on one sheet.</summary>
    Public Class Cell
        Private ReadOnly mOwner As XlsCreator
        Friend ReadOnly Sheet As ISheet
        Friend ReadOnly X1, Y1, X2, Y2 As Integer

        Friend Sub New(ByVal owner As XlsCreator, ByVal sheet As ISheet, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
            mOwner = owner
            Me.Sheet = sheet
            Me.X1 = Math.Min(x1, x2)
            Me.Y1 = Math.Min(y1, y2)
            Me.X2 = Math.Max(x1, x2)
            Me.Y2 = Math.Max(y1, y2)
        End Sub

        ''' <summary>The text of the (first) cell; set, each cell of the range holds the text.</summary>
        Public Property Str As String
            Get
                Dim c As ICell = GetCell(Y1, X1, False)
                If c Is Nothing Then Return ""
                If c.CellType = CellType.String Then Return c.StringCellValue
                Return New DataFormatter().FormatCellValue(c)
            End Get
            Set(ByVal value As String)
                ForEachCell(Sub(c) c.SetCellValue(value))
            End Set
        End Property

        ''' <summary>Sets a number, a date, a truth value or text as what it is; Nothing clears the cells.</summary>
        Public WriteOnly Property Value As Object
            Set(ByVal value As Object)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    ForEachCell(Sub(c) c.SetBlank())
                ElseIf TypeOf value Is Date Then
                    ForEachCell(Sub(c) c.SetCellValue(CDate(value)))
                ElseIf TypeOf value Is Boolean Then
                    ForEachCell(Sub(c) c.SetCellValue(CBool(value)))
                ElseIf TypeOf value Is String OrElse TypeOf value Is Char Then
                    ForEachCell(Sub(c) c.SetCellValue(CStr(value)))
                Else
                    ForEachCell(Sub(c) c.SetCellValue(CDbl(value)))
                End If
            End Set
        End Property

        Public WriteOnly Property [Long] As Long
            Set(ByVal value As Long)
                ForEachCell(Sub(c) c.SetCellValue(CDbl(value)))
            End Set
        End Property

        Public WriteOnly Property [Double] As Double
            Set(ByVal value As Double)
                ForEachCell(Sub(c) c.SetCellValue(value))
            End Set
        End Property

        ''' <summary>The height in points of the rows of the range; 0 hides them.</summary>
        Public WriteOnly Property RowHeight As Single
            Set(ByVal value As Single)
                For y As Integer = Y1 To Y2
                    Dim row As IRow = If(Sheet.GetRow(y), Sheet.CreateRow(y))
                    If value <= 0 Then
                        row.ZeroHeight = True
                    Else
                        row.ZeroHeight = False
                        row.HeightInPoints = value
                    End If
                Next
            End Set
        End Property

        Public ReadOnly Property Attr As CellAttr
            Get
                Return New CellAttr(mOwner, Me)
            End Get
        End Property

        ''' <summary>Keeps the range to be pasted.</summary>
        Public Sub Copy()
            mOwner.Clip = Me
        End Sub

        ''' <summary>Writes the cells last copied (values and styles) here, from this range's first cell on.</summary>
        Public Sub Paste()
            Dim src As Cell = mOwner.Clip
            If src Is Nothing Then Return
            For dy As Integer = 0 To src.Y2 - src.Y1
                Dim rowSrc As IRow = src.Sheet.GetRow(src.Y1 + dy)
                Dim rowDst As IRow = If(Sheet.GetRow(Y1 + dy), Sheet.CreateRow(Y1 + dy))
                For dx As Integer = 0 To src.X2 - src.X1
                    Dim c As ICell = If(rowSrc Is Nothing, Nothing, rowSrc.GetCell(src.X1 + dx))
                    XlsCreator.CopyCell(c, rowDst, X1 + dx)
                Next
            Next
        End Sub

        Friend Function GetCell(ByVal y As Integer, ByVal x As Integer, ByVal create As Boolean) As ICell
            Dim row As IRow = Sheet.GetRow(y)
            If row Is Nothing Then
                If Not create Then Return Nothing
                row = Sheet.CreateRow(y)
            End If
            Dim c As ICell = row.GetCell(x)
            If c Is Nothing AndAlso create Then c = row.CreateCell(x)
            Return c
        End Function

        Friend Sub ForEachCell(ByVal action As Action(Of ICell))
            For y As Integer = Y1 To Y2
                For x As Integer = X1 To X2
                    action(GetCell(y, x, True))
                Next
            Next
        End Sub
    End Class

    ''' <summary>The look of a cell or range: its lines, font and number format.</summary>
    Public Class CellAttr
        Private ReadOnly mOwner As XlsCreator
        Private ReadOnly mCell As Cell

        Friend Sub New(ByVal owner As XlsCreator, ByVal cell As Cell)
            mOwner = owner
            mCell = cell
        End Sub

        ''' <summary>A line along the top edge of each cell of the range's first row.</summary>
        Public WriteOnly Property LineTop As xlLineStyle
            Set(ByVal value As xlLineStyle)
                SetBorder(mCell.Y1, mCell.Y1, mCell.X1, mCell.X2, "top " & ToBorder(value).ToString(), Sub(s) s.BorderTop = ToBorder(value))
            End Set
        End Property

        ''' <summary>A line along the bottom edge of each cell of the range's last row.</summary>
        Public WriteOnly Property LineBottom As xlLineStyle
            Set(ByVal value As xlLineStyle)
                SetBorder(mCell.Y2, mCell.Y2, mCell.X1, mCell.X2, "bottom " & ToBorder(value).ToString(), Sub(s) s.BorderBottom = ToBorder(value))
            End Set
        End Property

        Public WriteOnly Property FontName As String
            Set(ByVal value As String)
                mCell.ForEachCell(Sub(c) c.CellStyle = mOwner.DerivedStyle(c.CellStyle, "font " & value,
                                      Sub(s) s.SetFont(mOwner.FontNamed(c.CellStyle, value))))
            End Set
        End Property

        ''' <summary>The number format, as in Excel ("#,###,##0").</summary>
        Public WriteOnly Property Format As String
            Set(ByVal value As String)
                mCell.ForEachCell(Sub(c) c.CellStyle = mOwner.DerivedStyle(c.CellStyle, "format " & value,
                                      Sub(s) s.DataFormat = c.Sheet.Workbook.CreateDataFormat().GetFormat(value)))
            End Set
        End Property

        ''' <summary>Draws lines around the range.</summary>
        Public Sub Box(ByVal BoxType As xlBoxType, ByVal LineStyle As xlLineStyle)
            Dim b As BorderStyle = ToBorder(LineStyle)
            SetBorder(mCell.Y1, mCell.Y1, mCell.X1, mCell.X2, "top " & b.ToString(), Sub(s) s.BorderTop = b)
            SetBorder(mCell.Y2, mCell.Y2, mCell.X1, mCell.X2, "bottom " & b.ToString(), Sub(s) s.BorderBottom = b)
            SetBorder(mCell.Y1, mCell.Y2, mCell.X1, mCell.X1, "left " & b.ToString(), Sub(s) s.BorderLeft = b)
            SetBorder(mCell.Y1, mCell.Y2, mCell.X2, mCell.X2, "right " & b.ToString(), Sub(s) s.BorderRight = b)
        End Sub

        Private Sub SetBorder(ByVal y1 As Integer, ByVal y2 As Integer, ByVal x1 As Integer, ByVal x2 As Integer,
                              ByVal edge As String, ByVal apply As Action(Of ICellStyle))
            For y As Integer = y1 To y2
                For x As Integer = x1 To x2
                    Dim c As ICell = mCell.GetCell(y, x, True)
                    c.CellStyle = mOwner.DerivedStyle(c.CellStyle, edge, apply)
                Next
            Next
        End Sub

        Private Shared Function ToBorder(ByVal value As xlLineStyle) As BorderStyle
            Return BorderStyle.Thin
        End Function
    End Class

End Namespace
