' Stand-in for the parts of GrapeCity.Win.ElTabelle.Sheet (the commercial ElTabelle grid) that
' EturanKanri reaches through it: a cell (Sheet.Item), rows, columns and the header areas. Each
' one is a view on the DataGridView inside the Sheet; see Sheet.vb.
Namespace GrapeCity.Win.ElTabelle

    ''' <summary>One cell of a Sheet: Sheet.Item(column, row).</summary>
    Public Class Cell
        Private ReadOnly mSheet As Sheet
        Private ReadOnly mColumn As Integer
        Private ReadOnly mRow As Integer

        Friend Sub New(ByVal sheet As Sheet, ByVal column As Integer, ByVal row As Integer)
            mSheet = sheet
            mColumn = column
            mRow = row
        End Sub

        Public Property Value As Object
            Get
                Return mSheet.GridCell(mColumn, mRow).Value
            End Get
            Set(ByVal value As Object)
                mSheet.WriteValue(mColumn, mRow, value)
            End Set
        End Property

        ''' <summary>The text the cell shows ("" for an empty cell).</summary>
        Public ReadOnly Property Text As String
            Get
                Return mSheet.TextOf(mSheet.GridCell(mColumn, mRow))
            End Get
        End Property

        Public Property BackColor As Color
            Get
                Return mSheet.GridCell(mColumn, mRow).Style.BackColor
            End Get
            Set(ByVal value As Color)
                mSheet.GridCell(mColumn, mRow).Style.BackColor = value
            End Set
        End Property
    End Class

    ''' <summary>One row of a Sheet: Sheet.Rows(row).</summary>
    Public Class Row
        Private ReadOnly mRow As DataGridViewRow

        Friend Sub New(ByVal row As DataGridViewRow)
            mRow = row
        End Sub

        Public Property Height As Integer
            Get
                Return mRow.Height
            End Get
            Set(ByVal value As Integer)
                mRow.Height = value
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return mRow.Tag
            End Get
            Set(ByVal value As Object)
                mRow.Tag = value
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly mGrid As DataGridView

        Friend Sub New(ByVal grid As DataGridView)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer) As Row
            Get
                Return New Row(mGrid.Rows(row))
            End Get
        End Property

        ''' <summary>Sets the height of every row, and of the rows added later.</summary>
        Public Sub SetAllRowsHeight(ByVal height As Integer)
            mGrid.RowTemplate.Height = height
            For Each objRow As DataGridViewRow In mGrid.Rows
                objRow.Height = height
            Next
        End Sub
    End Class

    ''' <summary>One column of a Sheet: Sheet.Columns(column).</summary>
    Public Class Column
        Private ReadOnly mColumn As DataGridViewColumn

        Friend Sub New(ByVal column As DataGridViewColumn)
            mColumn = column
        End Sub

        ''' <summary>The font of the column's cells (the sheet's font unless the column sets one).</summary>
        Public Property Font As Font
            Get
                Return mColumn.InheritedStyle.Font
            End Get
            Set(ByVal value As Font)
                mColumn.DefaultCellStyle.Font = value
            End Set
        End Property

        Public Property Hidden As Boolean
            Get
                Return Not mColumn.Visible
            End Get
            Set(ByVal value As Boolean)
                mColumn.Visible = Not value
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly mGrid As DataGridView

        Friend Sub New(ByVal grid As DataGridView)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal column As Integer) As Column
            Get
                Return New Column(mGrid.Columns(column))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A header or footer area of a Sheet. The row headers and the corner header are the grid's; the
    ''' grid has no footers, so a footer area only keeps its colour.
    ''' </summary>
    Public Class HeaderArea
        Private ReadOnly mStyle As DataGridViewCellStyle

        Friend Sub New(ByVal style As DataGridViewCellStyle)
            mStyle = style
        End Sub

        Public Property BackColor As Color
            Get
                Return mStyle.BackColor
            End Get
            Set(ByVal value As Color)
                mStyle.BackColor = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return mStyle.Font
            End Get
            Set(ByVal value As Font)
                mStyle.Font = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The column headers: ColumnHeaders(column, headerRow) is one header cell; a header may have
    ''' several rows, shown one under the other. ColumnHeaders(column) is its first row.
    ''' </summary>
    Public Class ColumnHeaderCollection
        Inherits HeaderArea

        Private ReadOnly mGrid As DataGridView

        Friend Sub New(ByVal grid As DataGridView)
            MyBase.New(grid.ColumnHeadersDefaultCellStyle)
            mGrid = grid
        End Sub

        Default Public ReadOnly Property Item(ByVal column As Integer) As ColumnHeader
            Get
                Return New ColumnHeader(mGrid.Columns(column), 0)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal column As Integer, ByVal row As Integer) As ColumnHeader
            Get
                Return New ColumnHeader(mGrid.Columns(column), row)
            End Get
        End Property
    End Class

    ''' <summary>One header cell: one row of a column's header.</summary>
    Public Class ColumnHeader
        Private ReadOnly mColumn As DataGridViewColumn
        Private ReadOnly mRow As Integer

        Friend Sub New(ByVal column As DataGridViewColumn, ByVal row As Integer)
            mColumn = column
            mRow = row
        End Sub

        Public Property Value As Object
            Get
                Dim astrLine As String() = mColumn.HeaderText.Split(ControlChars.Lf)
                If mRow < astrLine.Length Then Return astrLine(mRow)
                Return ""
            End Get
            Set(ByVal value As Object)
                Dim lstLine As New List(Of String)(mColumn.HeaderText.Split(ControlChars.Lf))
                Do While lstLine.Count <= mRow
                    lstLine.Add("")
                Loop
                lstLine(mRow) = If(value Is Nothing, "", value.ToString)
                mColumn.HeaderText = String.Join(vbLf, lstLine)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return CStr(Value)
            End Get
            Set(ByVal value As String)
                Me.Value = value
            End Set
        End Property
    End Class

End Namespace
