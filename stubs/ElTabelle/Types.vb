' Stand-in for the value types and enums of GrapeCity.Win.ElTabelle (the commercial ElTabelle
' grid) that EturanKanri passes to its Sheet: cell positions, ranges, sort keys, border lines and
' the modes. Written from the program's calls only; see Sheet.vb.
Namespace GrapeCity.Win.ElTabelle

    ''' <summary>How a user starts editing a cell (Sheet.EditType).</summary>
    Public Enum EditType
        ''' <summary>Typing or F2 starts editing the current cell.</summary>
        Normal = 0
        ''' <summary>Entering a cell (one click) starts editing it.</summary>
        OneClick = 1
        ''' <summary>No cell can be edited.</summary>
        [ReadOnly] = 2
    End Enum

    ''' <summary>What a transfer of cells carries (Sheet.Clear, Sheet.ClipMode).</summary>
    Public Enum DataTransferMode
        ''' <summary>The cell values only.</summary>
        Value = 0
        ''' <summary>Values and cell styles; the clipboard carries the shown text.</summary>
        Clipboard = 1
        ''' <summary>As Clipboard.</summary>
        Allowed = 2
    End Enum

    Public Enum AlignHorizontal
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum SortOrder
        Ascending = 0
        Descending = 1
    End Enum

    ''' <summary>How a Range is read: Cell means the four corners are cell addresses.</summary>
    Public Enum RangeStyle
        Cell = 0
    End Enum

    Public Enum BorderLineStyle
        Thin = 1
    End Enum

    ''' <summary>Which sides of a range SetBorder draws.</summary>
    <Flags>
    Public Enum Borders
        Left = 1
        Top = 2
        Right = 4
        Bottom = 8
        Outline = Left Or Top Or Right Or Bottom
    End Enum

    ''' <summary>A cell address: column and row, both from 0.</summary>
    Public Structure Position
        Private ReadOnly mColumn As Integer
        Private ReadOnly mRow As Integer

        Public Sub New(ByVal column As Integer, ByVal row As Integer)
            mColumn = column
            mRow = row
        End Sub

        Public ReadOnly Property Column As Integer
            Get
                Return mColumn
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return mRow
            End Get
        End Property
    End Structure

    ''' <summary>A block of cells from (column1, row1) to (column2, row2), corners included.</summary>
    Public Structure Range
        Private ReadOnly mColumn1 As Integer
        Private ReadOnly mRow1 As Integer
        Private ReadOnly mColumn2 As Integer
        Private ReadOnly mRow2 As Integer

        Public Sub New(ByVal column1 As Integer, ByVal row1 As Integer, ByVal column2 As Integer, ByVal row2 As Integer)
            Me.New(column1, row1, column2, row2, RangeStyle.Cell)
        End Sub

        Public Sub New(ByVal column1 As Integer, ByVal row1 As Integer, ByVal column2 As Integer, ByVal row2 As Integer, ByVal style As RangeStyle)
            mColumn1 = Math.Min(column1, column2)
            mRow1 = Math.Min(row1, row2)
            mColumn2 = Math.Max(column1, column2)
            mRow2 = Math.Max(row1, row2)
        End Sub

        Public ReadOnly Property FirstColumn As Integer
            Get
                Return mColumn1
            End Get
        End Property

        Public ReadOnly Property FirstRow As Integer
            Get
                Return mRow1
            End Get
        End Property

        Public ReadOnly Property LastColumn As Integer
            Get
                Return mColumn2
            End Get
        End Property

        Public ReadOnly Property LastRow As Integer
            Get
                Return mRow2
            End Get
        End Property
    End Structure

    ''' <summary>One key of Sheet.Sort: the column, whether letter case counts, and the order.</summary>
    Public Class SortItem
        Private ReadOnly mIndex As Integer
        Private ReadOnly mCaseSensitive As Boolean
        Private ReadOnly mOrder As SortOrder

        Public Sub New(ByVal index As Integer)
            Me.New(index, False, SortOrder.Ascending)
        End Sub

        Public Sub New(ByVal index As Integer, ByVal caseSensitive As Boolean, ByVal order As SortOrder)
            mIndex = index
            mCaseSensitive = caseSensitive
            mOrder = order
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return mIndex
            End Get
        End Property

        Public ReadOnly Property CaseSensitive As Boolean
            Get
                Return mCaseSensitive
            End Get
        End Property

        Public ReadOnly Property Order As SortOrder
            Get
                Return mOrder
            End Get
        End Property
    End Class

    ''' <summary>A border line: its colour and style.</summary>
    Public Class BorderLine
        Private ReadOnly mColor As Color
        Private ReadOnly mStyle As BorderLineStyle

        Public Sub New(ByVal color As Color, ByVal style As BorderLineStyle)
            mColor = color
            mStyle = style
        End Sub

        Public ReadOnly Property Color As Color
            Get
                Return mColor
            End Get
        End Property

        Public ReadOnly Property Style As BorderLineStyle
            Get
                Return mStyle
            End Get
        End Property
    End Class

    ''' <summary>Raised by Sheet.ValueChanged when the user changes a cell's value.</summary>
    Public Class ValueChangedEventArgs
        Inherits EventArgs

        Private ReadOnly mPosition As Position

        Public Sub New(ByVal position As Position)
            mPosition = position
        End Sub

        Public ReadOnly Property Position As Position
            Get
                Return mPosition
            End Get
        End Property
    End Class

    Public Delegate Sub ValueChangedEventHandler(ByVal sender As Object, ByVal e As ValueChangedEventArgs)

End Namespace
